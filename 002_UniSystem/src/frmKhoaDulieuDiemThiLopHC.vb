''' <summary>
''' Lets the user lock and unlock the exam marks of the students in one or more administrative
''' classes for one subject, term, year, study attempt and exam attempt. Picking a class in
''' TreeViewLop stores the class list, the curriculum list, the cohort and the system ID, refills
''' the subject list and loads the student list. After that, any change of subject, term, year or
''' attempt reloads the grid through cmbMonHoc_SelectedIndexChanged. That method builds a new
''' DiemMonHoc, binds its DataView, applies the display filter, rebuilds the columns and marks each
''' row's lock state. The lock buttons walk the ticked rows, call DiemMonHoc and then reload the
''' grid. The Loader flag stops the change handlers from running while the form or its lists are
''' still being filled.
''' </summary>
Public Class frmKhoaDulieuDiemThiLopHC
    Inherits System.Windows.Forms.Form

#Region "Biến cục bộ"
    ''' <summary>
    ''' The class ID list taken from the tree. It is "0" until a class is picked. It is passed both
    ''' to the student list and to each DiemMonHoc built for the grid.
    ''' </summary>
    Dim dsID_lop As String = "0"
    ''' <summary>
    ''' The curriculum ID list taken from the tree. Add_MonHoc reads it, and the callers skip
    ''' Add_MonHoc while it is empty.
    ''' </summary>
    Dim dsID_dt As String = "0"
    ''' <summary>
    ''' mHoc_ky, mNam_hoc, mLan_hoc and mID_mon are set from the search-tab combos right before each
    ''' grid load. Only that load passes them to DiemMonHoc.
    ''' </summary>
    Private mHoc_ky As Integer
    Private mLan_hoc As Integer, mLan_kiem_tra As Integer, mID_mon As Integer

    Private mNam_hoc As String = ""
    ''' <summary>
    ''' The system ID from the tree. It picks the regulation that DiemMonHoc applies, which also
    ''' sets how many exam attempts cmbLan_thi offers.
    ''' </summary>
    Dim mID_he As Integer = 0

    ''' <summary>
    ''' The cohort from the tree. Add_MonHoc needs it to turn the chosen term and year into a term
    ''' number of the curriculum.
    ''' </summary>
    Dim mNien_khoa As String = ""
    Dim So_diem_thi As Integer = 0
    Dim Lam_tron_TBCMH As Integer = 0
    Dim Lam_tron_diem_thi As Integer = 0
    ''' <summary>
    ''' False until the form's Load handler has filled every control. Every change handler returns
    ''' at once while it is False. trvLop_Select also clears it for a short time while it refills
    ''' lists.
    ''' </summary>
    Dim Loader As Boolean = False
    Dim clsCTDT As GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' The students of the selected classes. It stays empty until a class is picked, and while it
    ''' is empty the grid load clears the grid instead of querying marks.
    ''' </summary>
    Dim mdtDanhSachSinhVien As New DataTable
    ''' <summary>
    ''' The exam attempt of the last load. It counts from 1, because it is the position in
    ''' cmbLan_thi plus one.
    ''' </summary>
    Dim mLan_thi As Integer = 1
    ''' <summary>
    ''' Starts as a default instance so LoadComboBox can read the number of resit attempts before
    ''' any class is chosen. trvLop_Select and each grid load replace it. The lock buttons always
    ''' act on the instance from the latest load.
    ''' </summary>
    Dim clsDiemCore As New GarviLin.MarkCore.Business.DiemMonHoc
    Dim mouseLocation As DataGridViewCellEventArgs
#End Region

#Region "Các hàm private"
    ''' <summary>
    ''' One menu item kept for the life of the form. Each column rebuild creates a new TBCMH column,
    ''' and AddContextMenu attaches this item to it again.
    ''' </summary>
    Private WithEvents toolStripItem1 As New ToolStripMenuItem
    ''' <summary>
    ''' Fills the combos of both tabs: the lock tab (study attempt, term, year) and the search tab
    ''' (term, year, exam attempt). It runs during Load while Loader is still False, so setting the
    ''' selected indexes here raises change events that do nothing.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            'Load cho tab khóa điểm thi:
            Call mdlCommon.Add_Lanhoc(cmbLan_hoc)
            Call mdlCommon.Add_Hocky(cmbHoc_ky)
            Call mdlCommon.Add_Namhoc(cmbNam_hoc)

            'Load cho tab tìm kiếm:
            Call mdlCommon.Add_Hocky(cmbHoc_ky_Thi)
            Call mdlCommon.Add_Namhoc(cmbNam_hoc_Thi)
            ' The exam attempt count comes from the default DiemMonHoc here. trvLop_Select refills
            ' this combo once the selected class's system is known.
            Call mdlCommon.Add_LanThi(cmbLan_thi, (clsDiemCore.QuyChe.So_lan_thi_lai))

            cmbLan_hoc.SelectedIndex = 0
            cmbHien_thi.SelectedIndex = 0
            cmbOrder.SelectedIndex = 0

        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Ky2to10 turns term and year into the term number within the curriculum for mNien_khoa. With
    ''' CheckBox1 ticked the whole curriculum is loaded. chkAll only ticks every row in
    ''' chkAll_CheckedChanged.
    ''' </summary>
    Private Sub Add_MonHoc()
        Try
            Dim dtMonHoc As New DataTable
            Dim Ky_hoc As Integer = CType(cmbHoc_ky.SelectedValue, Integer)
            Dim Nam_hoc As String = cmbNam_hoc.Text
            Dim Ky_hoc_chuyen_hoc_ky As Integer = mdlCommon.Ky2to10(CType(Ky_hoc, Byte), Nam_hoc, mNien_khoa)

            ' A fresh business object is made for each call, so no state carries over from an
            ' earlier curriculum query.
            clsCTDT = New GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL

            If CheckBox1.Checked Then
                dtMonHoc = clsCTDT.Load_MonHocTrongCTDT(dsID_dt, mdlCommon.gobjUser.ID_Bomon, 0)
            Else
                dtMonHoc = clsCTDT.Load_MonHocTrongCTDT_KyThu(dsID_dt, Ky_hoc_chuyen_hoc_ky, mdlCommon.gobjUser.ID_Bomon)
            End If

            ' The combo is refilled only when the subject IDs really changed. This keeps the
            ' current subject selected when the user changes term or year but the list stays the
            ' same.
            If Not CompareData(dtMonHoc, cmbMonHoc.DataSource) Then
                mdlCommon.FillCombo(cmbMonHoc, dtMonHoc.DefaultView, "ID_mon", "Ten_mon")
                ' Clearing the selection makes cmbMonHoc.Text empty, so the grid load returns
                ' early until the user picks a subject from the new list.
                cmbMonHoc.SelectedIndex = -1
            End If
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when both inputs exist, have the same row count and hold the same ID_mon
    ''' values in the same order. For example, a table [3, 5] against a view [5, 3] gives False, and
    ''' so does any Nothing input.
    ''' </summary>
    Private Function CompareData(ByVal dt As DataTable, ByVal dv1 As DataView) As Boolean
        If dt Is Nothing Or dv1 Is Nothing Then
            Return False
        End If
        If dt.Rows.Count <> dv1.Count Then
            Return False
        Else
            For i As Integer = 0 To dt.Rows.Count - 1
                If dt.Rows(i)("ID_mon") <> dv1(i)("ID_mon") Then
                    Return False
                End If
            Next
            Return True
        End If
    End Function

    ''' <summary>
    ''' Columns are cleared on every rebuild, so the menu is attached each time: the one the item
    ''' sits on, a new one the first time. This must run after the TBCMH column is added.
    ''' </summary>
    Private Sub AddContextMenu()
        Me.toolStripItem1.Text = "Công thức tính TBCHP"

        ' The item's Owner is the strip it was last added to. Reusing that strip means one menu is
        ' kept rather than a new one made per rebuild. On the first call there is no owner, so a
        ' new strip is created.
        Dim clsTBCMH As ContextMenuStrip = If(TryCast(Me.toolStripItem1.Owner, ContextMenuStrip), New ContextMenuStrip)

        Me.grdViewDiem.Columns("TBCMH").ContextMenuStrip = clsTBCMH
        Me.grdViewDiem.Columns("TBCMH").ContextMenuStrip.Items.Add(Me.toolStripItem1)
    End Sub
    ''' <summary>
    ''' Clears and rebuilds every grid column on each load, because the component columns and the
    ''' visible columns depend on the regulation and the subject type of the current DiemMonHoc.
    ''' Each column's Name equals its DataPropertyName, so it binds to the field of that name in the
    ''' DataView. The Name is also how KhoaDuLieu and the lock code address the cells.
    ''' </summary>
    Private Sub FormatDataView(ByVal dtKyHieuDiem As DataTable)
        Try
            grdViewDiem.AllowUserToOrderColumns = False
            grdViewDiem.Columns.Clear()

            ' The column is unbound; KhoaDuLieu fills its images after binding.
            Dim colImage As New DataGridViewImageColumn
            With colImage
                .Name = "imgLock"
                .HeaderText = "Khóa"
                .Width = 45
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colImage)

            ' The tick column is the only editable column apart from the note. The lock buttons
            ' read its value back from the underlying table.
            Dim colChon As New DataGridViewCheckBoxColumn
            With colChon
                .Name = "Chon"
                .DataPropertyName = "Chon"
                .HeaderText = "Chon"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colChon)

            Dim colMaSV As New DataGridViewTextBoxColumn
            With colMaSV
                .Name = "Ma_sv"
                .DataPropertyName = "Ma_sv"
                .HeaderText = "Mã sinh viên"
                .Width = 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colMaSV)

            Dim colHoten As New DataGridViewTextBoxColumn
            With colHoten
                .Name = "Ho_ten"
                .DataPropertyName = "Ho_ten"
                .HeaderText = "Họ và tên"
                .Width = 150
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colHoten)

            Dim colNgaysinh As New DataGridViewTextBoxColumn
            With colNgaysinh
                .Name = "Ngay_sinh"
                .DataPropertyName = "Ngay_sinh"
                .HeaderText = "Ngày sinh"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colNgaysinh)

            Dim colKhongDK As New DataGridViewTextBoxColumn
            With colKhongDK
                .Name = "KhongDuDKThi"
                .DataPropertyName = "KhongDuDKThi"
                .HeaderText = "K.đủ đk thi"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colKhongDK)

            'Tạo cột thông tin các thành phần điểm -------------------------------------------------------
            Dim tong_tp As Integer = 0
            ' The group last counted. In mode 0 a group's weight is added once per run of
            ' consecutive components of that group. For example, components in groups 1 (30), 1
            ' (30) and 2 (20) give tong_tp = 50 and the header "Thi (50)".
            Dim ID_nhom_tp_cu As Integer = -1
            For i As Integer = 0 To clsDiemCore.ThanhPhanDiem.Count - 1
                ' Only components that are checked get a column, and only those count toward
                ' tong_tp.
                If clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i).Checked = True Then
                    Dim colDiem As New DataGridViewTextBoxColumn
                    With clsDiemCore.ThanhPhanDiem.ThanhPhanDiem(i)
                        colDiem.Name = "TP" & .ID_thanh_phan.ToString()
                        colDiem.DataPropertyName = "TP" & .ID_thanh_phan.ToString()

                        ' In mode 0 headers show the group weight. In any other mode they show
                        ' each component's own weight, and only theory components add to tong_tp.
                        If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                            colDiem.HeaderText = .Ky_hieu & " (" & .Ty_le_nhom.ToString() & ")"
                            If Not .Thuc_hanh Then
                                If ID_nhom_tp_cu <> .Nhom_thanh_phan Then tong_tp += .Ty_le_nhom
                                ID_nhom_tp_cu = .Nhom_thanh_phan
                                colDiem.ToolTipText = .Ten_thanh_phan
                            ' A practical component counts in mode 0 only when the subject is not
                            ' a theory-and-practice subject. For such a subject its weight is left
                            ' out of tong_tp and only its tooltip is set.
                            ElseIf .Thuc_hanh And Not clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                                If ID_nhom_tp_cu <> .Nhom_thanh_phan Then tong_tp += .Ty_le_nhom
                                ID_nhom_tp_cu = .Nhom_thanh_phan
                                colDiem.ToolTipText = .Ten_thanh_phan
                            Else
                                colDiem.ToolTipText = .Ten_thanh_phan
                            End If
                        Else
                            colDiem.HeaderText = .Ky_hieu & " (" & .Ty_le.ToString() & ")"
                            If Not .Thuc_hanh Then
                                tong_tp += .Ty_le
                            Else
                            End If
                        End If

                        colDiem.ToolTipText = .Ten_thanh_phan
                        colDiem.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        colDiem.Width = 40
                        ' The number of decimals comes from the regulation; a rounding value of 1
                        ' gives the format "N1", which shows 7.5.
                        colDiem.DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.ThanhPhan_lam_tron.ToString()
                        colDiem.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        colDiem.DefaultCellStyle.NullValue = ""
                        colDiem.ReadOnly = True
                        colDiem.SortMode = DataGridViewColumnSortMode.NotSortable

                    End With
                    grdViewDiem.Columns.Add(colDiem)
                End If
            Next

            'Cột TBC bộ phận ------------------------------------------------------------------------------------
            Dim coltbcBP As New DataGridViewTextBoxColumn
            With coltbcBP
                .Name = "TBCBP"
                .DataPropertyName = "TBCBP"
                .HeaderText = "TBCBP"
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString()
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                ' This test sets the final visibility. The column shows only when the subject is
                ' not practical-only, the ratio mode is not 0, and the subject is either not
                ' theory-and-practice or has Tinh_TBC_diem_thi_LT_TH different from 0.
                If clsDiemCore.Mon_thuc_hanh Or clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Or (clsDiemCore.Mon_ly_thuyet_thuc_hanh And clsDiemCore.QuyChe.Tinh_TBC_diem_thi_LT_TH = 0) Then
                    .Visible = False
                Else
                    .Visible = True
                End If
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(coltbcBP)

            'Cột điểm thực hành --------------------------------------------------------------------------------
            Dim coldiemTH As New DataGridViewTextBoxColumn
            ' The column is shown only for theory-and-practice subjects. It ends up read-only,
            ' because the later ReadOnly assignment wins.
            With coldiemTH
                .Name = "Diem_thuc_hanh"
                .DataPropertyName = "Diem_thuc_hanh"
                .HeaderText = "Thi TH"
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString()
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                    .Visible = True
                Else
                    .Visible = False
                End If
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(coldiemTH)

            'Cột điểm thi / điểm thi lí thuyết -------------------------------------------------------------------
            Dim col_diem_thi As New DataGridViewTextBoxColumn
            With col_diem_thi
                .Name = "Diem_thi"
                .DataPropertyName = "Diem_thi"
                ' For a theory-and-practice subject only the header changes and the column keeps
                ' its default visibility. A practical-only subject hides the column.
                If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then 'Nếu là môn học lý thuyết thực hành thì hiển thị cột thi LT
                    .HeaderText = "Thi LT"
                ElseIf clsDiemCore.Mon_thuc_hanh Then
                    .Visible = False
                Else
                    If clsDiemCore.QuyChe.Tinh_theo_ty_le_thanh_phan = 0 Then
                        ' For example, tong_tp = 40 in mode 0 gives the header "Thi (60)".
                        .HeaderText = "Thi (" & (100 - tong_tp).ToString() & ")"
                    Else
                        .HeaderText = "Thi (" & clsDiemCore.QuyChe.Thi_he_so.ToString() & ")"
                    End If
                    .Visible = True
                End If

                .ReadOnly = True
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.Thi_lam_tron.ToString()
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(col_diem_thi)

            'Cột điểm thi trung bình:
            Dim col_TBC_diem_thi As New DataGridViewTextBoxColumn
            ' Visible only for a theory-and-practice subject whose regulation has
            ' Tinh_TBC_diem_thi_LT_TH = 1. It uses the TBCBP rounding for its format.
            With col_TBC_diem_thi
                .Name = "TB_diem_thi"
                .DataPropertyName = "TB_diem_thi"
                .HeaderText = "TB điểm thi"
                .Width = 60
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCBP_lam_tron.ToString()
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
            grdViewDiem.Columns.Add(col_TBC_diem_thi)


            'Điểm trung bình mon học -------------------------------------------------------------------------------
            Dim colDiem_TBCMH As New DataGridViewTextBoxColumn
            ' AddContextMenu looks this column up by the name TBCMH.
            With colDiem_TBCMH
                .Name = "TBCMH"
                .DataPropertyName = "TBCMH"
                .HeaderText = "TBC HP"
                .ToolTipText = "TBCMH"
                .Width = 50
                .DefaultCellStyle.Format = "N" & clsDiemCore.QuyChe.TBCHP_lam_tron.ToString()
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colDiem_TBCMH)

            ' The letter-grade and numeric-grade columns are added only for the regulation code
            ' tested here. Under any other regulation these columns do not exist.
            If clsDiemCore.QuyChe.Quy_che = "43" Then
                Dim colDiemChu As New DataGridViewTextBoxColumn
                With colDiemChu
                    .Name = "Diem_chu"
                    .DataPropertyName = "Diem_chu"
                    .HeaderText = "Điểm chữ"
                    .Width = 50
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(colDiemChu)

                Dim colDiemSo As New DataGridViewTextBoxColumn
                With colDiemSo
                    .Name = "Diem_so"
                    .DataPropertyName = "Diem_so"
                    .HeaderText = "Điểm số"
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = True
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                grdViewDiem.Columns.Add(colDiemSo)
            End If


            'Cột ghi chú--------------------------------------------------------------------------------------------
            Dim colghi_chu As New DataGridViewComboBoxColumn
            With colghi_chu
                .Name = "Ghi_chu"
                .DataPropertyName = "Ghi_chu"
                .HeaderText = "Ghi chú"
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
            grdViewDiem.Columns.Add(colghi_chu)

            'Cột trạng thái điểm đã khóa, hay có thể sửa----------------------------------------------------------
            Dim colkhoa As New DataGridViewTextBoxColumn
            ' Hidden record-level lock flag. KhoaDuLieu reads it first for each row.
            With colkhoa
                .Name = "Locked"
                .DataPropertyName = "Locked"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colkhoa)

            'Cột trạng thái sữa hay thêm mới------------------------------------------------------------------------
            Dim colStatus_Edit As New DataGridViewTextBoxColumn
            ' Hidden flag that KhoaDuLieu uses to choose the edit image over the add image for
            ' rows that are not locked.
            With colStatus_Edit
                .Name = "status_edit"
                .DataPropertyName = "status_edit"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(colStatus_Edit)

            'Create Column Formula_value:
            Dim Cong_thuc_tinh_diem As New DataGridViewTextBoxColumn
            With Cong_thuc_tinh_diem
                .Name = "Cong_thuc_tinh_diem"
                .DataPropertyName = "Cong_thuc_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Cong_thuc_tinh_diem)

            'Create Column Formula_value:
            Dim Du_lieu_tinh_diem As New DataGridViewTextBoxColumn
            With Du_lieu_tinh_diem
                .Name = "Du_lieu_tinh_diem"
                .DataPropertyName = "Du_lieu_tinh_diem"
                .HeaderText = ""
                .Visible = False
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With
            grdViewDiem.Columns.Add(Du_lieu_tinh_diem)

            ' The context menu is attached only after the TBCMH column exists, because it looks
            ' that column up by name.
            Call AddContextMenu()

        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Gives each grid row its lock state. A row counts as locked when its record is Locked, or its
    ''' exam mark is locked for a subject that is not theory-and-practice, or both its exam mark and
    ''' its practical mark are locked for a theory-and-practice subject. A locked row gets a
    ''' read-only exam, practical and note cell and the lock image. An open row gets the edit image
    ''' when status_edit is true and the add image otherwise.
    ''' </summary>
    Private Sub KhoaDuLieu()
        Try
            ' Grid row i is matched to view row i, which holds only while the grid is bound to
            ' this view in its current filter and sort. For that reason the filter and sort
            ' handlers call this method again after each change.
            Dim dvDiem As DataView = CType(grdViewDiem.DataSource, DataView)
            Dim icell As DataGridViewImageCell
            Dim mCountMon As Integer = 0

            For i As Integer = 0 To grdViewDiem.RowCount - 1
                If grdViewDiem.Rows(i).Cells("Locked").Value = True Then
                    mCountMon += 1

                    grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                    grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True

                    ' The image cell only carries the picture and its layout. Only its Value is
                    ' assigned to the row's imgLock cell.
                    icell = New DataGridViewImageCell
                    icell.Value = My.Resources.Locked
                    icell.ImageLayout = DataGridViewImageCellLayout.Normal
                    grdViewDiem.Rows(i).Cells("imgLock").Value = icell.Value
                Else
                    ' The exam and practical lock flags are read from the view, because
                    ' FormatDataView creates no grid columns for them.
                    If Not clsDiemCore.Mon_ly_thuyet_thuc_hanh And dvDiem(i)("Locked_diem_thi") = True Then
                        mCountMon += 1

                        grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                        grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True

                        icell = New DataGridViewImageCell
                        icell.Value = My.Resources.Locked
                        icell.ImageLayout = DataGridViewImageCellLayout.Normal
                        grdViewDiem.Rows(i).Cells("imgLock").Value = icell.Value
                    Else
                        If clsDiemCore.Mon_ly_thuyet_thuc_hanh And dvDiem(i)("Locked_diem_thi") = True And dvDiem(i)("Locked_diem_thuc_hanh") = True Then
                            mCountMon += 1

                            grdViewDiem.Rows(i).Cells("Diem_thi").ReadOnly = True
                            grdViewDiem.Rows(i).Cells("Diem_thuc_hanh").ReadOnly = True
                            grdViewDiem.Rows(i).Cells("Ghi_chu").ReadOnly = True

                            icell = New DataGridViewImageCell
                            icell.Value = My.Resources.Locked
                            icell.ImageLayout = DataGridViewImageCellLayout.Normal
                            grdViewDiem.Rows(i).Cells("imgLock").Value = icell.Value
                        Else
                            If CBool(grdViewDiem.Rows(i).Cells("status_edit").Value) Then
                                icell = New DataGridViewImageCell
                                icell.Value = My.Resources.Edit
                                icell.ImageLayout = DataGridViewImageCellLayout.Normal
                                grdViewDiem.Rows(i).Cells("imgLock").Value = icell.Value
                            Else
                                icell = New DataGridViewImageCell
                                icell.Value = My.Resources.Add
                                icell.ImageLayout = DataGridViewImageCellLayout.Normal
                                grdViewDiem.Rows(i).Cells("imgLock").Value = icell.Value
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub
#End Region

#Region "Các hàm, sự kiện trên form"
    ''' <summary>
    ''' The order matters. The combos and the tree are filled and the grid is set up first, and only
    ''' then is Loader set True, so no change handler runs against half-filled controls.
    ''' </summary>
    Private Sub frmKhoaDulieuDiemThiLopHC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Call LoadComboBox()
            Call Me.TreeViewLop.Load_TreeView()
            Call mdlCommon.SetUpDataGridView(grdViewDiem)
            ' The button that locks all subjects per student is shown only when the using unit
            ' code from gDon_vi_su_dung equals this value.
            If mdlCommon.gDon_vi_su_dung() = "ZALRELIO" Then Me.cmdLocked_HP_All.Visible = True
            Loader = True
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Paints the whole form with a vertical gradient (90 degrees) from gBgColor1 to gBgColor2. The
    ''' brush is created and disposed on each paint.
    ''' </summary>
    Private Sub frmKhoaDulieuDiemThiLopHC_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim grBrush As Brush
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        grBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90.0F)
        e.Graphics.FillRectangle(grBrush, 0, 0, Me.Width, Me.Height)
        grBrush.Dispose()
    End Sub
#End Region

#Region "Các hàm, sự kiện điều khiển trên form"

    Private Sub trvLop_Select() Handles TreeViewLop.TreeNodeSelected_
        Try
            If Loader Then
                ' A class is taken only when the tree reports a class list and a major ID above 0;
                ' otherwise the earlier selection stays.
                If Not Me.TreeViewLop.ID_lop_list Is Nothing And Not Me.TreeViewLop.ID_chuyen_nganh <= 0 Then

                    dsID_lop = Me.TreeViewLop.ID_lop_list
                    dsID_dt = Me.TreeViewLop.ID_dt_list
                    mNien_khoa = Me.TreeViewLop.Nien_khoa
                    mID_he = Me.TreeViewLop.ID_he


                    ' Loader is off while the subject and attempt lists are refilled, so the
                    ' change events they raise do not load the grid for half-set state. The grid
                    ' then loads once by the explicit call below. If anything throws, the handler
                    ' sets Loader back on before showing the message.
                    Loader = False

                    ' The subject list is refilled only when the class has a curriculum list.
                    If dsID_dt <> "" Then
                        Call Add_MonHoc()
                    End If


                    Dim clsDSSV As New GarviLin.BLL.Business.DanhSachSinhVien_BLL(dsID_lop, False)

                    mdtDanhSachSinhVien = clsDSSV.Danh_sach_sinh_vien()

                    ' This instance is built from the system alone, so the resit count of the
                    ' class's regulation can refill cmbLan_thi. The grid load then replaces it
                    ' with a fully set instance.
                    clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mID_he)

                    Call mdlCommon.Add_LanThi(cmbLan_thi, clsDiemCore.QuyChe.So_lan_thi_lai)
                    Loader = True
                    ' Loader is back on, so this direct call loads the grid once for the new
                    ' class, using the currently selected subject if there is one.
                    Call cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            Loader = True
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refills the subjects for the new term or year. It then copies the same positions to the
    ''' search-tab combos, which are filled from the same lists. The search-tab combos are handled
    ''' by cmbMonHoc_SelectedIndexChanged, so copying a changed position also reloads the grid.
    ''' </summary>
    Private Sub cmbHocKy_NamHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHoc_ky.SelectedIndexChanged, cmbNam_hoc.SelectedIndexChanged
        Try
            If Me.Loader Then
                Call Add_MonHoc()

                cmbHoc_ky_Thi.SelectedIndex = cmbHoc_ky.SelectedIndex
                cmbNam_hoc_Thi.SelectedIndex = cmbNam_hoc.SelectedIndex
            End If
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Locks the exam mark of every ticked record for the search-tab term, year and exam attempt.
    ''' For a theory-and-practice subject it also locks the practical mark. It then reloads the grid
    ''' so the lock images and read-only cells match the stored state.
    ''' </summary>
    Private Sub cmdLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLock.Click
        Try
            ' Moving the focus off the grid ends an edit still open in it, so a tick just made in
            ' Chon reaches the table before it is read.
            lblLan_cap.Focus()

            ' The whole table is walked, not just the filtered view. A ticked row hidden by the
            ' current display filter is still locked.
            Dim dt As DataTable = grdViewDiem.DataSource.Table
            Dim bCheck As Boolean = False
            With dt
                For i As Integer = 0 To .Rows.Count - 1
                    If CBool(.Rows(i)("Chon")) Then
                        bCheck = True

                        If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                            ' The attempt numbers are the combo positions plus one, so the second
                            ' study attempt passes 2. The practical call and the exam call take
                            ' the study and exam attempts in a different order.
                            clsDiemCore.Locked_DiemThucHanh(CInt(.Rows(i)("ID_diem")), cmbLan_hoc.SelectedIndex + 1, CInt(cmbHoc_ky_Thi.SelectedValue), cmbNam_hoc_Thi.Text, cmbLan_thi.SelectedIndex + 1, True)
                        End If
                        clsDiemCore.Locked_DiemThi(CInt(.Rows(i)("ID_diem")), cmbLan_thi.SelectedIndex + 1, cmbLan_hoc.SelectedIndex + 1, CInt(cmbHoc_ky_Thi.SelectedValue), cmbNam_hoc_Thi.Text, True)
                    End If
                Next
            End With

            ' The grid is reloaded only when at least one row was ticked; otherwise the user is
            ' told that nothing was selected.
            If bCheck Then
                Call cmbMonHoc_SelectedIndexChanged(sender, e)
                Call mdlMsg.Thongbao("Đã khoá điểm thành công !", MsgBoxStyle.Information)
            Else
                Call mdlMsg.Thongbao("Bạn chưa chọn bản ghi nào!", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The same as cmdLock_Click but with False, so the same rows, attempts and practical rule
    ''' apply when marks are unlocked.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try
            lblLan_cap.Focus()

            Dim dt As DataTable = grdViewDiem.DataSource.Table
            Dim bCheck As Boolean = False
            With dt
                For i As Integer = 0 To .Rows.Count - 1
                    If CBool(.Rows(i)("Chon")) Then
                        bCheck = True

                        If clsDiemCore.Mon_ly_thuyet_thuc_hanh Then
                            clsDiemCore.Locked_DiemThucHanh(CInt(.Rows(i)("ID_diem")), cmbLan_hoc.SelectedIndex + 1, CInt(cmbHoc_ky_Thi.SelectedValue), cmbNam_hoc_Thi.Text, cmbLan_thi.SelectedIndex + 1, False)
                        End If
                        clsDiemCore.Locked_DiemThi(CInt(.Rows(i)("ID_diem")), cmbLan_thi.SelectedIndex + 1, cmbLan_hoc.SelectedIndex + 1, CInt(cmbHoc_ky_Thi.SelectedValue), cmbNam_hoc_Thi.Text, False)
                    End If
                Next
            End With
            If bCheck Then
                Call cmbMonHoc_SelectedIndexChanged(sender, e)
                Call mdlMsg.Thongbao("Đã mở khóa điểm thành công !", MsgBoxStyle.Information)
            Else
                Call mdlMsg.Thongbao("Không có sinh viên nào được mở khóa, bạn hãy chọn sinh viên để mở khóa  !", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Handling this event, even with an empty body, stops the grid from showing its own error
    ''' dialog, for example when a note value is missing from the symbol list.
    ''' </summary>
    Private Sub grdViewDiem_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewDiem.DataError
        Try
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon on every row of the current view, so rows hidden by the filter keep their tick
    ''' state. The DataSource is assigned again so the grid shows the new values. Errors are passed
    ''' on to the caller instead of shown.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dvDiem As DataView = grdViewDiem.DataSource
            If dvDiem Is Nothing Then Exit Sub

            For i As Integer = 0 To dvDiem.Count - 1
                dvDiem(i)("Chon") = chkAll.Checked
            Next

            grdViewDiem.DataSource = dvDiem
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Calls Locked_Diem with False for each ticked record's ID_diem. Unlike the exam-lock buttons,
    ''' this call takes no term, year or attempt. On an empty table nothing happens and no message
    ''' appears.
    ''' </summary>
    Private Sub cmdUnLocked_HP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLocked_HP.Click
        Try
            lblLan_cap.Focus()

            Dim dt As DataTable = grdViewDiem.DataSource.Table
            Dim bCheck As Boolean = False
            With dt
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        If CBool(.Rows(i)("Chon")) Then
                            bCheck = True
                            Call clsDiemCore.Locked_Diem(CInt(.Rows(i)("ID_diem")), False)
                        End If
                    Next
                    If bCheck Then
                        Call cmbMonHoc_SelectedIndexChanged(sender, e)
                        Call mdlMsg.Thongbao("Bạn đã mở khóa dữ liệu điểm môn học thành công!", MsgBoxStyle.Information)
                    Else
                        Call mdlMsg.Thongbao("Bạn chưa chọn bản ghi nào!", MsgBoxStyle.Information)
                    End If
                End If
            End With
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The locking counterpart of cmdUnLocked_HP_Click. It passes True for each ticked record and
    ''' follows the same empty-table and nothing-ticked rules.
    ''' </summary>
    Private Sub cmdLocked_HP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocked_HP.Click
        Try
            lblLan_cap.Focus()

            Dim dt As DataTable = grdViewDiem.DataSource.Table
            Dim bCheck As Boolean = False
            With dt
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        If CBool(.Rows(i)("Chon")) Then
                            bCheck = True
                            Call clsDiemCore.Locked_Diem(CInt(.Rows(i)("ID_diem")), True)
                        End If
                    Next
                    If bCheck Then
                        Call cmbMonHoc_SelectedIndexChanged(sender, e)
                        Call mdlMsg.Thongbao("Bạn đã khóa dữ liệu điểm môn học thành công!", MsgBoxStyle.Information)
                    Else
                        Call mdlMsg.Thongbao("Bạn chưa chọn bản ghi nào!", MsgBoxStyle.Information)
                    End If
                End If
            End With
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passes each ticked row's student ID (ID_sv) rather than its mark ID to Locked_Diem_TatCaMon.
    ''' The button is visible only under the unit check in the Load handler.
    ''' </summary>
    Private Sub cmdLocked_HP_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocked_HP_All.Click
        Try
            lblLan_cap.Focus()

            Dim dt As DataTable = grdViewDiem.DataSource.Table
            Dim bCheck As Boolean = False
            With dt
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        If CBool(.Rows(i)("Chon")) Then
                            bCheck = True
                            Call clsDiemCore.Locked_Diem_TatCaMon(CInt(.Rows(i)("ID_sv")), True)
                        End If
                    Next
                    If bCheck Then
                        Call cmbMonHoc_SelectedIndexChanged(sender, e)
                        Call mdlMsg.Thongbao("Bạn đã khóa dữ liệu điểm môn học thành công!", MsgBoxStyle.Information)
                    Else
                        Call mdlMsg.Thongbao("Bạn chưa chọn bản ghi nào!", MsgBoxStyle.Information)
                    End If
                End If
            End With
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

#End Region

#Region "Tab Khóa điểm"
    ''' <summary>
    ''' Loads the grid. Every search-tab combo, the study-attempt combo and the subject combo route
    ''' here, and so do the tree, the checkbox and the lock buttons after they change data. Each
    ''' load builds a new DiemMonHoc from the current selection, binds its exam list, applies the
    ''' display filter, loads the note symbols, rebuilds the columns and then sets the lock states.
    ''' </summary>
    Private Sub cmbMonHoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLan_hoc.SelectedIndexChanged, cmbNam_hoc_Thi.SelectedIndexChanged, cmbHoc_ky_Thi.SelectedIndexChanged, cmbLan_thi.SelectedIndexChanged, cmbMonHoc.SelectedIndexChanged
        Try
            If Loader Then
                Dim strfilter As String = ""
                ' The early return comes before the wait cursor is set, so an empty subject
                ' selection never leaves the cursor busy.
                If cmbMonHoc.Text = "" Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                'Lấy lại dữ liệu
                mID_he = Me.TreeViewLop.ID_he
                mHoc_ky = CInt(cmbHoc_ky_Thi.SelectedValue)
                mNam_hoc = cmbNam_hoc_Thi.Text
                ' The study attempt is read from the combo's value here, while the exam attempt on
                ' the next line is the position plus one.
                mLan_hoc = CInt(cmbLan_hoc.SelectedValue)
                mID_mon = CInt(cmbMonHoc.SelectedValue)
                mLan_thi = cmbLan_thi.SelectedIndex + 1

                Dim DiemHP As DataTable = New DataTable
                ' Marks are queried only when students are loaded and a real subject ID is
                ' selected; otherwise the grid is cleared.
                If mdtDanhSachSinhVien.Rows.Count > 0 And mID_mon > 0 Then

                    clsDiemCore = New GarviLin.MarkCore.Business.DiemMonHoc(mID_he, mLan_hoc, mHoc_ky, mNam_hoc, mID_mon, dsID_lop, mdtDanhSachSinhVien, False)

                    grdViewDiem.DataSource = clsDiemCore.Load_DanhSachDiemThi(mLan_thi)
                    Call cmbHien_thi_SelectedIndexChanged(Nothing, Nothing)
                    DiemHP = clsDiemCore.Load_DiemKyHieu_List()

                    Call FormatDataView(DiemHP)
                    ' KhoaDuLieu must follow FormatDataView, because it addresses cells by the
                    ' column names created there.
                    Call KhoaDuLieu()
                Else
                    grdViewDiem.DataSource = Nothing
                End If
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            ' The cursor is reset here as well, so a failed load does not leave the form showing
            ' the wait cursor.
            Me.Cursor = Cursors.Default
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Filters the bound view by the display choice and the exam attempt. Choice 1 keeps students
    ''' repeating the subject. On the second or a later exam attempt, choice 2 keeps rows with
    ''' Thi_lai = 0, and any other choice adds the Thi_lai = 1 condition. For example, choice 0 on
    ''' exam attempt 2 gives "Thi_lai=1", and choice 1 on attempt 1 gives "Hoc_lai=1".
    ''' </summary>
    Private Sub cmbHien_thi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHien_thi.SelectedIndexChanged
        Try
            If Loader And Not grdViewDiem.DataSource Is Nothing Then
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)
                Dim strfilter As String = ""
                If cmbHien_thi.SelectedIndex = 1 Then strfilter = "Hoc_lai=1"

                If cmbLan_thi.SelectedIndex >= 1 Then
                    If cmbHien_thi.SelectedIndex = 2 Then 'Add dkien tim kiem theo trang thai dang kiem tra
                        strfilter = "Thi_lai=0"
                    ElseIf strfilter <> "" Then
                        strfilter &= "AND Thi_lai=1"
                    Else
                        strfilter = "Thi_lai=1"
                    End If
                End If

                dv.RowFilter = strfilter
                ' The filter changes which view row sits at each grid position, so the lock images
                ' are recalculated.
                Call KhoaDuLieu()
            End If
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts the bound view by student code (position 0) or by the Hoten_order field (position 1).
    ''' Other positions leave the sort unchanged. The lock states are then recalculated for the new
    ''' row order.
    ''' </summary>
    Private Sub cmbOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrder.SelectedIndexChanged
        Try
            If Loader And Not grdViewDiem.DataSource Is Nothing Then
                Dim dv As DataView = CType(grdViewDiem.DataSource, DataView)

                If Not dv Is Nothing Then
                    Select Case cmbOrder.SelectedIndex
                        Case 0
                            dv.Sort = "Ma_sv"
                        Case 1
                            dv.Sort = "Hoten_order"
                    End Select
                End If
                Call KhoaDuLieu()
                grdViewDiem.DataSource = dv
            End If
        Catch ex As Exception
            Call mdlMsg.Thongbao(ex.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Switches the subject list between the whole curriculum and the chosen term, using the
    ''' current tree selection. It then reloads the students and the grid. Unlike trvLop_Select, it
    ''' does not check the major ID or refill cmbLan_thi.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If Loader Then
            If Not Me.TreeViewLop.ID_lop_list Is Nothing Then
                mID_he = Me.TreeViewLop.ID_he
                dsID_lop = Me.TreeViewLop.ID_lop_list
                dsID_dt = Me.TreeViewLop.ID_dt_list
                mNien_khoa = Me.TreeViewLop.Nien_khoa
                If Not dsID_dt = "" Then
                    clsCTDT = New GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL
                    Call Add_MonHoc()
                End If
                ' The student list is reloaded even when the curriculum list is empty, so the grid
                ' load that follows always sees the current classes.
                mdtDanhSachSinhVien = New GarviLin.BLL.Business.DanhSachSinhVien_BLL(dsID_lop, False).Danh_sach_sinh_vien()
                Call cmbMonHoc_SelectedIndexChanged(Nothing, Nothing)
            End If
        End If
    End Sub
End Class

''' <summary>
''' Shows a master grid of rows keyed by ID_dt (grdViewCTDT) and a detail grid of the selected row's
''' subjects keyed by ID_dt_mon (grdViewCTDTChiTiet), with cascading filter combos, inline editing,
''' save, delete, copy, import and several dialogs opened on the current row. Load fills the combos,
''' builds the detail columns, binds the master list from the ChuongTrinhDaoTao_BLL object clsCTDT,
''' and only then sets Loader, which the event handlers check before acting. Picking a master row
''' records mID_dt and mID_he and rebinds the detail grid. Changing a filter combo rebuilds the
''' master view's RowFilter, and the detail filter controls rebuild the detail view's RowFilter.
''' Save walks both views for Modified rows, pushes them through clsCTDT and its cached entities,
''' then calls AcceptChanges; most handlers read the master row as dv(grdViewCTDT.CurrentRow.Index),
''' relying on the grid being bound to that same DataView.
''' </summary>
Public Class frmChuongTrinhDaoTaoList
    ''' <summary>
    ''' ID_dt and ID_he of the master row last picked in grdViewCTDT_CellClick, or 0 when no row was
    ''' current. mnuAdd_mon_Click passes both to the subject picker, so a master row must have been
    ''' selected before that menu is used.
    ''' </summary>
    Private mID_dt As Integer = 0
    Private mID_he As Integer = 0
    ''' <summary>
    ''' Guard flag for the combo, filter and grid handlers. It is False during Load, so filling
    ''' combos and binding the master grid trigger no filtering or detail loading. After Load it is
    ''' True, except while a combo handler refills a dependent combo: the handler clears it first
    ''' and restores it afterwards, and also in its Catch, so the dependent combo's own
    ''' SelectedIndexChanged handler is skipped.
    ''' </summary>
    Private Loader As Boolean = False

    ''' <summary>
    ''' Adjusts grid columns and one label according to the global gDon_vi_su_dung. Columns are
    ''' looked up by Name, so this must run after FormatDataViewCTDTChiTiet has built the detail
    ''' columns, which is why Load calls it last. Any value not listed leaves the default layout.
    ''' </summary>
    Private Sub TuyBienTheoDonViSuDung()
        Select Case gDon_vi_su_dung
            Case "PELVILIO"
                ' This case makes the master grid's So_tin_chi_dinh_muc column visible; no other
                ' case touches that column.
                grdViewCTDT.Columns("So_tin_chi_dinh_muc").Visible = True
            Case "VELLAVO"
                'Ap dung cho VELLAVO
                grdViewCTDTChiTiet.Columns("Ky_hieu").HeaderText = "Mã MĐ/MH"
                grdViewCTDTChiTiet.Columns("Ten_mon").HeaderText = "Tên MĐ/MH"
                grdViewCTDTChiTiet.Columns("Thuc_hanh").HeaderText = "Thực hành/ Thực tập/ Thí nghiệm"
                grdViewCTDTChiTiet.Columns("Bai_tap").HeaderText = "Thi/ Kiểm tra"

                ' Hidden columns stay bound, so their values remain in the DataRow and
                ' cmdSave_Click still copies them back.
                grdViewCTDTChiTiet.Columns("So_hoc_trinh_thuc_hanh").Visible = False
                grdViewCTDTChiTiet.Columns("Bai_tap_lon").Visible = False
                grdViewCTDTChiTiet.Columns("Tu_hoc").Visible = False
                grdViewCTDTChiTiet.Columns("Mon_ly_thuyet_thuc_hanh").Visible = False

                lblChuyen_nganh.Text = "Nghề đào tạo:"
        End Select
    End Sub
    ''' <summary>
    ''' Fills the four master filter combos and the detail group combo. Each lookup table is sorted
    ''' through its DefaultView before FillCombo sees it, so the list order follows the sort string:
    ''' Khoa_hoc descending, the others by their name column. One Try covers the whole method, so if
    ''' a lookup fails the message is shown and the combos after it stay empty.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim bo As New GarviLin.BLL.Business.DanhMuc_BLL
            Dim dt As New DataTable
            dt = clsLop.He_dao_tao()
            dt.DefaultView.Sort = "Ten_he"
            FillCombo(Me.cmbID_he, dt.DefaultView)
            ' This runs while Loader is still False, so the SelectedIndexChanged handler of
            ' cmbID_he does nothing here. The first master filtering happens only when the user
            ' changes a combo after Load.
            Me.cmbID_he.SelectedIndex = 0

            dt = clsLop.Khoa()
            dt.DefaultView.Sort = "Ten_khoa"
            FillCombo(Me.cmbID_khoa, dt.DefaultView)

            dt = clsLop.Khoa_hoc()
            dt.DefaultView.Sort = "Khoa_hoc DESC"
            FillCombo(Me.cmbKhoa_hoc, dt.DefaultView)

            dt = clsLop.Chuyen_nganh_dao_tao()
            dt.DefaultView.Sort = "Ten_chuyen_nganh"
            FillCombo(Me.cmbID_chuyen_nganh, dt.DefaultView)

            'Khoi kien thuc
            dt = bo.DanhMuc_Load("svChuongTrinhDaoTaoKienThuc", "ID_kien_thuc", "Ten_kien_thuc")
            ' This combo gets the DataTable itself, unsorted, unlike the combos above. The same
            ' three arguments also feed the Kien_thuc grid column in FormatDataViewCTDTChiTiet, so
            ' the filter combo and the grid column work with the same IDs.
            FillCombo(Me.cmbKien_thuc, dt)
        Catch ex As Exception
            ' The error is shown and not rethrown, so Load continues with whatever combos were
            ' filled.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the detail grid's columns from scratch in a fixed order. Each column is bound by
    ''' DataPropertyName to the same-named column of the detail DataTable that grdViewCTDT_CellClick
    ''' binds later. Each column's Name equals its field, which is how TuyBienTheoDonViSuDung finds
    ''' it. Clearing first makes a repeat call replace the columns instead of duplicating them.
    ''' AllowUserToOrderColumns is off, so the displayed order stays equal to this build order.
    ''' </summary>
    Private Sub FormatDataViewCTDTChiTiet()
        Try
            grdViewCTDTChiTiet.Columns.Clear()
            grdViewCTDTChiTiet.AllowUserToOrderColumns = False

            'STT
            Dim clnSTT As New DataGridViewTextBoxColumn
            With clnSTT
                .Name = "STT_mon"
                .DataPropertyName = "STT_mon"
                .HeaderText = My.Resources.STT_mon
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                ' The first four columns (STT_mon, Kien_thuc, Ky_hieu, Ten_mon) are Frozen, so
                ' they stay in view while the user scrolls right. Setting Frozen on a column also
                ' freezes every column to its left, so these four must stay first in the build
                ' order.
                .Frozen = True
            End With
            grdViewCTDTChiTiet.Columns.Add(clnSTT)

            'Khoi kien thuc
            Dim bo As New GarviLin.BLL.Business.DanhMuc_BLL
            ' Lookup rows for the combo column, loaded with the same arguments as cmbKien_thuc in
            ' LoadComboBox.
            Dim dt As DataTable = bo.DanhMuc_Load("svChuongTrinhDaoTaoKienThuc", "ID_kien_thuc", "Ten_kien_thuc")
            Dim clnKien_thuc As New DataGridViewComboBoxColumn
            With clnKien_thuc
                .Name = "Kien_thuc"
                .DataPropertyName = "Kien_thuc"
                .HeaderText = My.Resources.Kien_thuc
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' When the bound Kien_thuc is null, the cell uses 0 as its null value. ValueMember
                ' and DisplayMember map each stored ID to its name. A stored ID that is absent
                ' from dt makes the grid raise DataError, which grdViewCTDTChiTiet_DataError
                ' absorbs.
                .DefaultCellStyle.NullValue = 0
                .MaxDropDownItems = 10
                .FlatStyle = FlatStyle.Flat
                .DropDownWidth = 150
                .DataSource = dt
                .ValueMember = "ID_kien_thuc"
                .DisplayMember = "Ten_kien_thuc"
                .Frozen = True
            End With
            grdViewCTDTChiTiet.Columns.Add(clnKien_thuc)

            'Ky_hieu
            Dim clnKy_hieu As New DataGridViewTextBoxColumn
            With clnKy_hieu
                .Name = "Ky_hieu"
                .DataPropertyName = "Ky_hieu"
                .HeaderText = My.Resources.Ky_hieu
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' Ky_hieu and Ten_mon are read-only here. cmdSave_Click never copies them back; it
                ' only appends Ky_hieu to the log text.
                .ReadOnly = True
                .Frozen = True
            End With
            grdViewCTDTChiTiet.Columns.Add(clnKy_hieu)
            'Ten Mon
            Dim clnTen_mon As New DataGridViewTextBoxColumn
            With clnTen_mon
                .Name = "Ten_mon"
                .DataPropertyName = "Ten_mon"
                .HeaderText = My.Resources.Ten_mon
                .Width = 250
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = True
            End With
            grdViewCTDTChiTiet.Columns.Add(clnTen_mon)

            'Ky_thu
            Dim clnKy_thu As New DataGridViewTextBoxColumn
            With clnKy_thu
                .Name = "Ky_thu"
                .DataPropertyName = "Ky_thu"
                .HeaderText = My.Resources.Ky_thu
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnKy_thu)


            'So_hoc_trinh
            Dim clnSo_hoc_trinh As New DataGridViewTextBoxColumn
            With clnSo_hoc_trinh
                .Name = "So_hoc_trinh"
                .DataPropertyName = "So_hoc_trinh"
                .HeaderText = My.Resources.So_hoc_trinh
                .Width = 50
                ' This custom format keeps one decimal and groups thousands for numeric values.
                ' With comma grouping and dot decimals, 3 shows as 3.0 and 1234.5 as 1,234.5. A
                ' value of 0 shows as .0, because # prints no leading zero.
                .DefaultCellStyle.Format = "###,###.0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnSo_hoc_trinh)

            'So_hoc_trinh_thuc_hanh
            Dim clnSo_hoc_trinh_thuc_hanh As New DataGridViewTextBoxColumn
            With clnSo_hoc_trinh_thuc_hanh
                .Name = "So_hoc_trinh_thuc_hanh"
                .DataPropertyName = "So_hoc_trinh_thuc_hanh"
                .HeaderText = My.Resources.So_hoc_trinh_thuc_hanh
                .Width = 50
                .DefaultCellStyle.Format = "###,###.0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnSo_hoc_trinh_thuc_hanh)

            'He_so
            Dim clnHe_so As New DataGridViewTextBoxColumn
            With clnHe_so
                .Name = "He_so"
                .DataPropertyName = "He_so"
                .HeaderText = My.Resources.He_so
                .Width = 30
                .DefaultCellStyle.Format = "###,###.0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnHe_so)

            'Ly_thuyet
            Dim clnLy_thuyet As New DataGridViewTextBoxColumn
            With clnLy_thuyet
                .Name = "Ly_thuyet"
                .DataPropertyName = "Ly_thuyet"
                .HeaderText = My.Resources.Ly_thuyet
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnLy_thuyet)

            'Thuc_hanh
            Dim clnThuc_hanh As New DataGridViewTextBoxColumn
            With clnThuc_hanh
                .Name = "Thuc_hanh"
                .DataPropertyName = "Thuc_hanh"
                .HeaderText = My.Resources.Thuc_hanh
                .Width = 45
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnThuc_hanh)

            'Bai_tap
            Dim clnBai_tap As New DataGridViewTextBoxColumn
            With clnBai_tap
                .Name = "Bai_tap"
                .DataPropertyName = "Bai_tap"
                .HeaderText = My.Resources.Bai_tap
                .Width = 35
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnBai_tap)

            'Bai_tap_lon
            Dim clnBai_tap_lon As New DataGridViewTextBoxColumn
            With clnBai_tap_lon
                .Name = "Bai_tap_lon"
                .DataPropertyName = "Bai_tap_lon"
                .HeaderText = My.Resources.Bai_tap_lon
                .Width = 35
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnBai_tap_lon)

            'Tu_hoc
            Dim clnTu_hoc As New DataGridViewTextBoxColumn
            With clnTu_hoc
                .Name = "Tu_hoc"
                .DataPropertyName = "Tu_hoc"
                .HeaderText = My.Resources.Tu_hoc
                .Width = 35
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnTu_hoc)
            'Thuc_tap
            If gDon_vi_su_dung = "PELVILIO" Then
                Dim clnThuc_tap As New DataGridViewTextBoxColumn
                With clnThuc_tap
                    .Name = "Thuc_tap"
                    .DataPropertyName = "Thuc_tap"
                    .HeaderText = My.Resources.Thuc_tap
                    .Width = 35
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.NullValue = ""
                    .ReadOnly = False
                End With
                grdViewCTDTChiTiet.Columns.Add(clnThuc_tap)
            End If

            'Tong_so_tiet
            Dim clnTong_so_tiet As New DataGridViewTextBoxColumn
            With clnTong_so_tiet
                .Name = "Tong_so_tiet"
                .DataPropertyName = "Tong_so_tiet"
                .HeaderText = My.Resources.Tong_so_tiet
                .Width = 43
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' Tong_so_tiet is read-only and is not among the fields cmdSave_Click copies into
                ' the entity.
                .ReadOnly = True
            End With
            grdViewCTDTChiTiet.Columns.Add(clnTong_so_tiet)

            'Nhom_tu_chon
            Dim clnNhom_tu_chon As New DataGridViewTextBoxColumn
            With clnNhom_tu_chon
                .Name = "Nhom_tu_chon"
                .DataPropertyName = "Nhom_tu_chon"
                .HeaderText = My.Resources.Nhom_tu_chon
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnNhom_tu_chon)

            'Tu_chon
            Dim clnTu_chon As New DataGridViewCheckBoxColumn
            With clnTu_chon
                .Name = "Tu_chon"
                .DataPropertyName = "Tu_chon"
                .HeaderText = My.Resources.Tu_chon
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnTu_chon)

            'Khong_tinh_TBCHT
            Dim clnKhong_tinh_TBCHT As New DataGridViewCheckBoxColumn
            With clnKhong_tinh_TBCHT
                .Name = "Khong_tinh_TBCHT"
                .DataPropertyName = "Khong_tinh_TBCHT"
                .HeaderText = My.Resources.Khong_tinh_TBCHT
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnKhong_tinh_TBCHT)

            'Mon_thuc_hanh
            Dim clnMon_thuc_hanh As New DataGridViewCheckBoxColumn
            With clnMon_thuc_hanh
                .Name = "Mon_thuc_hanh"
                .DataPropertyName = "Mon_thuc_hanh"
                .HeaderText = My.Resources.Mon_thuc_hanh
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnMon_thuc_hanh)

            'Mon_ly_thuyet_thuc_hanh
            Dim clnMon_ly_thuyet_thuc_hanh As New DataGridViewCheckBoxColumn
            With clnMon_ly_thuyet_thuc_hanh
                .Name = "Mon_ly_thuyet_thuc_hanh"
                .DataPropertyName = "Mon_ly_thuyet_thuc_hanh"
                .HeaderText = My.Resources.Mon_ly_thuyet_thuc_hanh
                .Width = 45
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnMon_ly_thuyet_thuc_hanh)

            'Mon_tot_nghiep
            Dim clnMon_tot_nghiep As New DataGridViewCheckBoxColumn
            With clnMon_tot_nghiep
                .Name = "Mon_tot_nghiep"
                .DataPropertyName = "Mon_tot_nghiep"
                .HeaderText = My.Resources.Mon_tot_nghiep
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnMon_tot_nghiep)

            'Mon_dk_tn
            Dim clnMon_dk_tn As New DataGridViewCheckBoxColumn
            With clnMon_dk_tn
                .Name = "Mon_dk_tn"
                .DataPropertyName = "Mon_dk_tn"
                .HeaderText = My.Resources.Mon_dk_tn
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnMon_dk_tn)

            'Mon_khoa_luan
            Dim clnMon_khoa_luan As New DataGridViewCheckBoxColumn
            With clnMon_khoa_luan
                .Name = "Mon_khoa_luan"
                .DataPropertyName = "Mon_khoa_luan"
                .HeaderText = My.Resources.Mon_khoa_luan
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnMon_khoa_luan)

            'Thang_nhap_diem
            Dim clnThang_nhap_diem As New DataGridViewTextBoxColumn
            With clnThang_nhap_diem
                .Name = "Thang_nhap_diem"
                .DataPropertyName = "Thang_nhap_diem"
                ' Unlike the other headers, this caption is a fixed string, not a My.Resources
                ' entry. cmdSave_Click sends this value twice: once inside the entity and once
                ' through Update_svChuongTrinhDaoTaoChiTiet_ThangNhapDiem.
                .HeaderText = "Thang điểm"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnThang_nhap_diem)

            'Ma_khoa_phu_trach
            Dim clnMa_khoa_phu_trach As New DataGridViewTextBoxColumn
            With clnMa_khoa_phu_trach
                .Name = "Ma_khoa_phu_trach"
                .DataPropertyName = "Ma_khoa_phu_trach"
                .HeaderText = My.Resources.Ma_khoa_phu_trach
                .Width = 100
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(clnMa_khoa_phu_trach)

            'ModifyUserName
            Dim clnModifyUserName As New DataGridViewTextBoxColumn
            With clnModifyUserName
                .Name = "ModifyUserName"
                .DataPropertyName = "ModifyUserName"
                .HeaderText = My.Resources.ModifyUserName
                .Width = 80
                .DefaultCellStyle.NullValue = ""
                ' The audit columns are read-only. cmdSave_Click sets the entity's UserName from
                ' gobjUser and never reads ModifyUserName from the row.
                .ReadOnly = True
            End With
            grdViewCTDTChiTiet.Columns.Add(clnModifyUserName)
            'ModifyDate
            Dim clnModifyDate As New DataGridViewTextBoxColumn
            With clnModifyDate
                .Name = "ModifyDate"
                .DataPropertyName = "ModifyDate"
                .HeaderText = My.Resources.ModifyDate
                .Width = 100
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewCTDTChiTiet.Columns.Add(clnModifyDate)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a ChuongTrinhDaoTao entity from a master DataRow. A numeric field is set only when
    ''' its text form is non-empty; a DBNull becomes "" through ToString, so a null column leaves
    ''' the entity's default, while text that CInt or CDbl cannot parse throws. The four name fields
    ''' are copied unconditionally, with null becoming "". Exceptions are rethrown, so the caller's
    ''' Try decides how they are reported.
    ''' </summary>
    Private Function Converting(ByVal dr As DataRow) As GarviLin.Entity.Entity.ChuongTrinhDaoTao
        Dim obj As GarviLin.Entity.Entity.ChuongTrinhDaoTao
        Try
            obj = New GarviLin.Entity.Entity.ChuongTrinhDaoTao

            If dr("ID_dt").ToString <> "" Then obj.ID_dt = CInt(dr("ID_dt").ToString)
            If dr("ID_he").ToString <> "" Then obj.ID_he = CInt(dr("ID_he").ToString)
            If dr("ID_khoa").ToString <> "" Then obj.ID_khoa = CInt(dr("ID_khoa").ToString)
            If dr("Khoa_hoc").ToString <> "" Then obj.Khoa_hoc = CInt(dr("Khoa_hoc").ToString)
            If dr("ID_chuyen_nganh").ToString <> "" Then obj.ID_chuyen_nganh = CInt(dr("ID_chuyen_nganh").ToString)
            If dr("So_tin_chi").ToString <> "" Then obj.So_tin_chi = CDbl(dr("So_tin_chi").ToString)
            ' So_tin_chi_dinh_muc is the only column tested with Columns.Contains, so a master
            ' table without it still converts. Every other column named here must exist, or the
            ' indexer throws.
            If dr.Table.Columns.Contains("So_tin_chi_dinh_muc") AndAlso dr("So_tin_chi_dinh_muc").ToString <> "" Then obj.So_tin_chi_dinh_muc = CDbl(dr("So_tin_chi_dinh_muc").ToString)
            If dr("So_ky_hoc").ToString <> "" Then obj.So_ky_hoc = CInt(dr("So_ky_hoc").ToString)
            If dr("So").ToString <> "" Then obj.So = CInt(dr("So").ToString)

            obj.Ten_he = dr("Ten_he").ToString
            obj.Ten_khoa = dr("Ten_khoa").ToString
            obj.Ten_nganh = dr("Ten_nganh").ToString
            obj.Chuyen_nganh = dr("Chuyen_nganh").ToString

        Catch ex As Exception
            Throw ex
        End Try
        Return obj
    End Function

#Region "Form action"
    ''' <summary>
    ''' Order matters. The combos and grid setup come first while Loader is False, and clsCTDT must
    ''' exist before the master grid is bound, because binding raises DataSourceChanged. Loader is
    ''' set at the very end, so the DataSourceChanged from this first binding is ignored and the
    ''' detail grid stays unbound until a later Click or CurrentCellChanged on the master grid.
    ''' </summary>
    Private Sub frmChuongTrinhDaoTaoList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Call LoadComboBox()

            SetUpDataGridView(grdViewCTDT)
            SetUpDataGridView(grdViewCTDTChiTiet)
            Call FormatDataViewCTDTChiTiet()

            clsCTDT = New GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL
            ' The master list is loaded for gobjUser.dsID_dt and bound through its DefaultView.
            ' Every later RowFilter change acts on this same view until a reload replaces it.
            grdViewCTDT.DataSource = clsCTDT.Load_ChuongTrinhDaoTao_List(gobjUser.dsID_dt).DefaultView

            ' The master-row controls, then the detail-row menu items, are passed to
            ' SetQuyenTruyCap, with Nothing in each slot that has no control.
            SetQuyenTruyCap(cmdSave, mnuAdd, mnuCopy, mnuDelete)
            SetQuyenTruyCap(Nothing, mnuAdd_mon, Nothing, mnuDelete_mon)
            ThietLapHienThiBaoCao(cmdPrint, Nothing)

            TuyBienTheoDonViSuDung()

            ' Loader is set last and only on success. If any step above throws, the Catch shows
            ' the message and Loader stays False, so every handler guarded by it stays inactive.
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Paints the background with a vertical gradient: at 90 degrees the brush runs from gBgColor1
    ''' at the top to gBgColor2 at the bottom. The brush is created for each paint and disposed
    ''' right after the fill, because it holds GDI+ resources.
    ''' </summary>
    Private Sub frmChuongTrinhDaoTaoList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim drawBrush As System.Drawing.Brush
        Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
        drawBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(drawBrush, 0, 0, Me.Width, Me.Height)
        drawBrush.Dispose()
    End Sub
    ''' <summary>
    ''' Delete key presses are handed to HandleCombo_Delkey with the whole form as its argument. The
    ''' form sees these keys only when key events reach it, for example with KeyPreview enabled.
    ''' </summary>
    Private Sub frmChuongTrinhDaoTaoList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
#End Region

#Region "Combo box command"
    ''' <summary>
    ''' Runs when the he selection changes after Load. mnuDelete_Click also calls it directly with
    ''' Nothing arguments to reapply the filter after a reload. It refills cmbID_khoa, rebuilds the
    ''' master RowFilter from all four combos and records the selection in gID_he.
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        Try
            If Loader = True Then
                ' Loader is cleared around FillCombo, so the SelectedIndexChanged that the refill
                ' raises on cmbID_khoa does not run cmbID_Khoa_SelectedIndexChanged and its own
                ' refills.
                Loader = False
                Dim dv As DataView
                ' cmbID_khoa is refilled from the full Khoa list; the chosen he does not narrow
                ' it.
                dv = clsLop.Khoa.DefaultView
                FillCombo(cmbID_khoa, dv.Table)
                Loader = True


                Dim dvCourse As DataView = CType(Me.grdViewCTDT.DataSource, DataView)
                ' The filter restarts from "1=1" so every clause can be appended with " AND ". For
                ' example, he 2 and khoa 5 with the other combos unselected gives "1=1 AND ID_he=2
                ' AND ID_khoa=5".
                dvCourse.RowFilter = "1=1"
                ' In this handler an unselected he does not drop the clause; it adds "ID_he=0",
                ' which keeps only master rows whose ID_he is 0.
                If Me.cmbID_he.SelectedValue > 0 Then dvCourse.RowFilter += " AND ID_he=" & cmbID_he.SelectedValue.ToString Else dvCourse.RowFilter += " AND ID_he=0"
                If cmbID_khoa.SelectedValue > 0 Then dvCourse.RowFilter += " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
                If cmbKhoa_hoc.SelectedValue > 0 Then dvCourse.RowFilter += " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
                If cmbID_chuyen_nganh.SelectedValue > 0 Then dvCourse.RowFilter += " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
                ' lblTong_so shows the count of the detail view, which this master filter does not
                ' change. It is set only when a detail list is bound.
                If Not grdViewCTDTChiTiet.DataSource Is Nothing Then lblTong_so.Text = grdViewCTDTChiTiet.DataSource.Count.ToString

                ' The chosen he is also stored in the global gID_he, or 0 when the selected value
                ' is not above zero.
                If cmbID_he.SelectedValue > 0 Then
                    gID_he = cmbID_he.SelectedValue
                Else
                    gID_he = 0
                End If
            End If

        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try

    End Sub
    ''' <summary>
    ''' Refills cmbID_chuyen_nganh for the current he and khoa, and cmbKhoa_hoc through Khoa_hoc1
    ''' for the same pair. Loader is cleared so neither refill triggers its own handler. It then
    ''' reapplies the master RowFilter and records gID_khoa.
    ''' </summary>
    Private Sub cmbID_Khoa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        Try
            If Loader = True Then
                Loader = False
                Dim dv As DataView
                ' The third argument is passed as 0. The four-argument FillCombo names the value
                ' and display columns explicitly.
                dv = clsLop.Chuyen_nganh_dao_tao(cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, 0).DefaultView
                FillCombo(cmbID_chuyen_nganh, dv, "ID_chuyen_nganh", "Ten_chuyen_nganh")

                'Khoa hoc
                Dim dv1 As DataView = clsLop.Khoa_hoc1(cmbID_he.SelectedValue, cmbID_khoa.SelectedValue).DefaultView
                dv1.Sort = "Khoa_hoc desc"
                dv1.RowFilter = IIf(cmbID_he.Text = "", "1=1 ", "ID_he=" & cmbID_he.SelectedValue)
                FillCombo(cmbKhoa_hoc, dv1.Table)
                Loader = True

                Dim dvCourse As DataView = CType(Me.grdViewCTDT.DataSource, DataView)
                dvCourse.RowFilter = "1=1"
                ' Here an unselected he simply adds no clause, so rows with any ID_he pass.
                If cmbID_he.SelectedValue > 0 Then dvCourse.RowFilter += " AND ID_he=" & cmbID_he.SelectedValue.ToString
                If cmbID_khoa.SelectedValue > 0 Then dvCourse.RowFilter += " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
                If cmbKhoa_hoc.SelectedValue > 0 Then dvCourse.RowFilter += " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
                If cmbID_chuyen_nganh.SelectedValue > 0 Then dvCourse.RowFilter += " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
                If Not grdViewCTDTChiTiet.DataSource Is Nothing Then lblTong_so.Text = grdViewCTDTChiTiet.DataSource.Count.ToString

                If cmbID_khoa.SelectedValue > 0 Then
                    gID_khoa = cmbID_khoa.SelectedValue
                Else
                    gID_khoa = 0
                End If
            End If
        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Only reapplies the master RowFilter and records gKhoa_hoc; no other combo is refilled. The
    ''' filter uses SelectedValue, while gKhoa_hoc is parsed from the visible Text, so a selection
    ''' whose text is 15 stores 15.
    ''' </summary>
    Private Sub cmbKhoa_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged
        Try
            If Loader = True Then
                Loader = False
                Dim iKhoa_hoc As Integer = 0
                ' The Text is converted implicitly to Integer. Text that is not a number throws,
                ' and the Catch restores Loader.
                If Me.cmbKhoa_hoc.Text <> "" Then iKhoa_hoc = Me.cmbKhoa_hoc.Text
                Loader = True

                Dim dvCourse As DataView = CType(Me.grdViewCTDT.DataSource, DataView)
                dvCourse.RowFilter = "1=1"
                If Me.cmbID_he.SelectedValue > 0 Then dvCourse.RowFilter += " AND ID_he=" & cmbID_he.SelectedValue.ToString
                If Me.cmbID_khoa.SelectedValue > 0 Then dvCourse.RowFilter += " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
                If Me.cmbKhoa_hoc.SelectedValue > 0 Then dvCourse.RowFilter += " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
                If Me.cmbID_chuyen_nganh.SelectedValue > 0 Then dvCourse.RowFilter += " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
                If Not Me.grdViewCTDTChiTiet.DataSource Is Nothing Then Me.lblTong_so.Text = Me.grdViewCTDTChiTiet.DataSource.Count.ToString

                If cmbKhoa_hoc.SelectedValue > 0 Then
                    gKhoa_hoc = CInt(cmbKhoa_hoc.Text)
                Else
                    gKhoa_hoc = 0
                End If
            End If
        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmbID_chuyen_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_chuyen_nganh.SelectedIndexChanged
        Try
            ' Needs both Loader and a real selection, so a cleared selection (index -1) is
            ' ignored. No combo is refilled here, so Loader is not toggled.
            If Loader And cmbID_chuyen_nganh.SelectedIndex >= 0 Then
                Dim dvCourse As DataView = CType(Me.grdViewCTDT.DataSource, DataView)
                dvCourse.RowFilter = "1=1"
                If cmbID_he.SelectedValue > 0 Then dvCourse.RowFilter += " AND ID_he=" & cmbID_he.SelectedValue.ToString
                If cmbID_khoa.SelectedValue > 0 Then dvCourse.RowFilter += " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
                If cmbKhoa_hoc.SelectedValue > 0 Then dvCourse.RowFilter += " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
                If cmbID_chuyen_nganh.SelectedValue > 0 Then dvCourse.RowFilter += " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
                lblTong_so.Text = "Tổng số HP: "
                If Not grdViewCTDTChiTiet.DataSource Is Nothing Then lblTong_so.Text = grdViewCTDTChiTiet.DataSource.Count.ToString
                If cmbID_chuyen_nganh.SelectedValue > 0 Then
                    ' gID_chuyen_nganh follows the same rule as the other globals: the selected
                    ' value, or 0.
                    gID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
                Else
                    gID_chuyen_nganh = 0
                End If
            End If
        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by the two detail filter combos and the two detail text boxes. Any change rebuilds
    ''' the detail view's RowFilter from all four controls, so the filters combine. For example,
    ''' group value 3, Ky_thu text 2 and Ky_hieu text CS give "1=1 AND Kien_thuc=3 AND Ky_thu=2 AND
    ''' Ky_hieu Like '%CS%'". lblTong_so then shows the filtered count.
    ''' </summary>
    Private Sub cmbKy_thu_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKy_thu.SelectedIndexChanged, cmbKien_thuc.SelectedIndexChanged, txtTen_mon.TextChanged, txtKy_hieu.TextChanged
        Try
            If Loader = True Then
                'Khoi kien thuc
                Dim dvTam As DataView = CType(Me.grdViewCTDTChiTiet.DataSource, DataView)
                Dim strRowFilter As String = "1=1"

                ' A group clause is added when the combo shows text, using its SelectedValue.
                ' Ky_thu is inserted as typed, so it must be numeric text for the expression to
                ' parse; otherwise the Catch reports the error.
                If Me.cmbKien_thuc.Text.Length > 0 Then strRowFilter = strRowFilter & " AND Kien_thuc=" & Me.cmbKien_thuc.SelectedValue.ToString
                If cmbKy_thu.Text.Length > 0 Then strRowFilter = strRowFilter & " AND Ky_thu=" & cmbKy_thu.Text.Trim
                ' This is a contains-style match: the trimmed, escaped text is wrapped in % on
                ' both sides.
                If txtKy_hieu.Text.Length > 0 Then strRowFilter = strRowFilter & " AND Ky_hieu Like '%" & EscapeLikeValue(txtKy_hieu.Text.Trim) & "%'"
                If txtTen_mon.Text.Length > 0 Then strRowFilter = strRowFilter & " AND Ten_mon Like '%" & EscapeLikeValue(txtTen_mon.Text.Trim) & "%'"

                dvTam.RowFilter = strRowFilter
                lblTong_so.Text = dvTam.Count.ToString
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Prepares user text for a DataView LIKE pattern inside single quotes. A quote is doubled so
    ''' it does not end the string literal, and [ or ] is wrapped in brackets so it matches itself.
    ''' For example, O'Ha becomes O''Ha and a[1] becomes a[[]1[]]. Every other character is copied
    ''' unchanged; the caller adds the surrounding % wildcards.
    ''' </summary>
    Private Function EscapeLikeValue(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In value
            Select Case c
                Case "'"c
                    sb.Append("''")
                Case "["c, "]"c
                    sb.Append("[").Append(c).Append("]")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

#Region "CommandButton Click"

    ''' <summary>
    ''' Opens frmChuongTrinhDaoTaoGanLop for the current master row, passing clsCTDT and the row's
    ''' five keys. The row is read as dv(CurrentRow.Index) because the grid is bound to that
    ''' DataView, so the grid index and the view index address the same row, also after a RowFilter
    ''' or a column sort. A null in any key fails the Integer conversion, and the Catch reports it.
    ''' </summary>
    Private Sub cmdGanLopHoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGanLopHoc.Click
        Try
            If grdViewCTDT.CurrentRow Is Nothing = False Then
                Dim frmDlg As frmChuongTrinhDaoTaoGanLop = New frmChuongTrinhDaoTaoGanLop
                Dim dv As DataView = CType(Me.grdViewCTDT.DataSource, DataView)

                Dim iID_he As Integer = dv(grdViewCTDT.CurrentRow.Index)("ID_he")
                Dim iID_khoa As Integer = dv(grdViewCTDT.CurrentRow.Index)("ID_khoa")
                Dim iKhoa_hoc As Integer = dv(grdViewCTDT.CurrentRow.Index)("Khoa_hoc")
                Dim iID_chuyen_nganh As Integer = dv(grdViewCTDT.CurrentRow.Index)("ID_chuyen_nganh")
                Dim iID_dt As Integer = dv(grdViewCTDT.CurrentRow.Index)("ID_dt")

                frmDlg.ShowDialog(clsCTDT, iID_he, iID_khoa, iKhoa_hoc, iID_chuyen_nganh, iID_dt)
            Else
                Thongbao("Bạn hãy chọn 1 chương trình đào tạo để gán lớp", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as cmdGanLopHoc_Click, but frmChuongTrinhDaoTaoMonHocRangBuoc gets only ID_dt
    ''' along with clsCTDT.
    ''' </summary>
    Private Sub cmdLogicMonHoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogicMonHoc.Click
        Try
            If grdViewCTDT.CurrentRow Is Nothing = False Then
                Dim frmDlg As New frmChuongTrinhDaoTaoMonHocRangBuoc
                Dim dv As DataView = CType(Me.grdViewCTDT.DataSource, DataView)
                Dim iID_dt As Integer = dv(grdViewCTDT.CurrentRow.Index)("ID_dt")

                frmDlg.ShowDialog(clsCTDT, iID_dt)
            Else
                Thongbao("Bạn hãy chọn 1 chương trình đào tạo để thiết lập các ràng buộc !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Checks that the filtered view has rows instead of testing CurrentRow. It copies the current
    ''' row's four display values into the dialog's public fields mTen_he, mTen_khoa, mKhoa_hoc and
    ''' mChuyen_nganh, and passes ID_dt as the ShowDialog argument.
    ''' </summary>
    Private Sub cmdNhomTuChon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNhomTuChon.Click
        Try
            Dim frmDlg As frmChuongTrinhDaoTaoMonChon = New frmChuongTrinhDaoTaoMonChon
            Dim dv As DataView = CType(Me.grdViewCTDT.DataSource, DataView)
            If dv.Count > 0 Then
                Dim iID_dt As Integer = dv(grdViewCTDT.CurrentRow.Index)("ID_dt")
                frmDlg.mTen_he = dv(grdViewCTDT.CurrentRow.Index)("Ten_he")
                frmDlg.mTen_khoa = dv(grdViewCTDT.CurrentRow.Index)("Ten_khoa")
                frmDlg.mKhoa_hoc = dv(grdViewCTDT.CurrentRow.Index)("Khoa_hoc")
                frmDlg.mChuyen_nganh = dv(grdViewCTDT.CurrentRow.Index)("Ten_chuyen_nganh")
                frmDlg.ShowDialog(iID_dt)
            Else
                Thongbao("Bạn hãy chọn 1 chương trình đào tạo để thiết lập nhóm môn tự chọn !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)

        End Try
    End Sub
    ''' <summary>
    ''' Mixes two sources. So comes from the current master row, while ID_he, ID_khoa, Khoa_hoc and
    ''' ID_chuyen_nganh come from the filter combos. Each of those stays 0, the Integer default,
    ''' when its combo has no selection above zero, and So stays 0 when the view is empty.
    ''' </summary>
    Private Sub cmdMonChungChi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMonChungChi.Click

        Try
            Dim frmDlg As frmChungChiAddMonHoc = New frmChungChiAddMonHoc
            Dim dv As DataView = CType(Me.grdViewCTDT.DataSource, DataView)
            Dim So As Integer
            If dv.Count > 0 Then So = dv(grdViewCTDT.CurrentRow.Index)("So")
            Dim ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh As Integer
            If cmbID_he.SelectedValue > 0 Then ID_he = cmbID_he.SelectedValue
            If cmbID_khoa.SelectedValue > 0 Then ID_khoa = cmbID_khoa.SelectedValue
            If cmbKhoa_hoc.SelectedValue > 0 Then Khoa_hoc = cmbKhoa_hoc.SelectedValue
            If cmbID_chuyen_nganh.SelectedValue > 0 Then ID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue

            frmDlg.ShowDialog(clsCTDT, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, So)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)

        End Try
    End Sub

    ''' <summary>
    ''' Writes back edits from both grids. It first saves every Modified master row visible through
    ''' the current RowFilter, then every Modified detail row, then one log entry, then calls
    ''' AcceptChanges on both tables so the next save sends only newer edits.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            Dim dv As DataView = grdViewCTDT.DataSource
            Dim i As Integer = 0
            Dim idxMon As Integer = 0
            Dim idx As Integer = 0
            ' Moves focus off the grids so an open cell edit ends before the loops below read
            ' RowState.
            cmbID_he.Focus()
            ' dv is the filtered master view, so rows hidden by the combos are not visited even
            ' when modified.
            For i = 0 To dv.Count - 1
                If dv.Item(i).Row.RowState = DataRowState.Modified Then
                    Dim obj As New GarviLin.Entity.Entity.ChuongTrinhDaoTao
                    obj = Converting(dv.Item(i).Row)
                    ' These four values are assigned straight from the row after Converting. A
                    ' null in any of them leaves the value set by Converting.
                    If Not IsDBNull(dv(i)("So_tin_chi")) Then obj.So_tin_chi = dv(i)("So_tin_chi")
                    If Not IsDBNull(dv(i)("So_tin_chi_dinh_muc")) Then obj.So_tin_chi_dinh_muc = dv(i)("So_tin_chi_dinh_muc")
                    If Not IsDBNull(dv(i)("So_Ky_hoc")) Then obj.So_ky_hoc = dv(i)("So_Ky_hoc")
                    If Not IsDBNull(dv(i)("So")) Then obj.So = dv(i)("So")
                    ' The row's ID_dt goes with the entity. So_tin_chi_dinh_muc is also sent
                    ' through its own update call keyed by the same ID_dt.
                    clsCTDT.Update_ChuongTrinhDaoTao(obj, dv(i)("ID_dt"))
                    clsCTDT.Update_ChuongTrinhDaoTao_SoTinChiDinhMuc(dv(i)("ID_dt"), obj.So_tin_chi_dinh_muc)
                End If

            Next i

            Dim NoiDung As String = ""
            ' The log text names the master row that holds the current cell. The Ky_hieu of each
            ' saved detail row is appended later, so two saved subjects add "A1; B2; " after the
            ' fixed prefix.
            idx = grdViewCTDT.CurrentCell.RowIndex
            If idx >= 0 Then
                NoiDung = "Cập nhật chương trìnhh đào tạo " & dv.Item(idx)("Ten_he").ToString & " " & dv.Item(idx)("Ten_khoa").ToString & " " & dv.Item(idx)("Khoa_hoc").ToString & " " & dv.Item(idx)("Ten_chuyen_nganh").ToString & " " & dv.Item(idx)("So").ToString & " bao gồm các học phần: "
            End If

            Dim mIDX_mon As Integer
            Dim dvCTDT As DataView = CType(Me.grdViewCTDTChiTiet.DataSource, DataView)
            For idxMon = 0 To dvCTDT.Count - 1
                If dvCTDT.Item(idxMon).Row.RowState = DataRowState.Modified Then
                    ' Detail edits are not written from the row directly. The program is found in
                    ' clsCTDT's cache by ID_dt, the subject inside it by ID_mon, and that cached
                    ' entity is overwritten field by field and sent. A row whose program or
                    ' subject is not found is skipped, and AcceptChanges then marks it Unchanged.
                    idx = clsCTDT.Tim_idx(dvCTDT.Item(idxMon)("ID_dt"))
                    If idx >= 0 Then
                        mIDX_mon = clsCTDT.get_ChuongTrinhDaoTao(idx).ChuongTrinhDaoTaoChiTiet.Tim_idx(dvCTDT.Item(idxMon)("ID_mon"))
                        If mIDX_mon >= 0 Then
                            Dim objChitiet As New GarviLin.Entity.Entity.ChuongTrinhDaoTaoChiTiet
                            objChitiet = clsCTDT.get_ChuongTrinhDaoTao(idx).ChuongTrinhDaoTaoChiTiet.get_ChuongTrinhDaoTaoChiTiet(mIDX_mon)
                            ' Each assignment converts from Object implicitly. A DBNull in a field
                            ' mapped to a value-type property throws, which ends the save in the
                            ' Catch before AcceptChanges; rows then stay Modified, while updates
                            ' already sent remain.
                            objChitiet.STT_mon = dvCTDT.Item(idxMon)("STT_mon")
                            objChitiet.So_hoc_trinh = dvCTDT.Item(idxMon)("So_hoc_trinh")
                            objChitiet.Ky_thu = dvCTDT.Item(idxMon)("Ky_thu")
                            objChitiet.He_so = dvCTDT.Item(idxMon)("He_so")
                            objChitiet.Ly_thuyet = dvCTDT.Item(idxMon)("Ly_thuyet")
                            objChitiet.Thuc_hanh = dvCTDT.Item(idxMon)("Thuc_hanh")
                            objChitiet.Bai_tap = dvCTDT.Item(idxMon)("Bai_tap")
                            objChitiet.Bai_tap_lon = dvCTDT.Item(idxMon)("Bai_tap_lon")
                            objChitiet.Tu_hoc = dvCTDT.Item(idxMon)("Tu_hoc")
                            objChitiet.Thuc_tap = dvCTDT.Item(idxMon)("Thuc_tap") 'Truong hop don vi su dung bao PELVILIO
                            objChitiet.Tu_chon = dvCTDT.Item(idxMon)("Tu_chon")
                            objChitiet.Khong_tinh_TBCHT = dvCTDT.Item(idxMon)("Khong_tinh_TBCHT")
                            objChitiet.Kien_thuc = dvCTDT.Item(idxMon)("Kien_thuc")
                            objChitiet.Nhom_tu_chon = dvCTDT.Item(idxMon)("Nhom_tu_chon")
                            ' So_tin_chi_tien_quyet and Mien_hoc_phi have no grid column but are
                            ' read from the DataRow, so the detail table must contain them.
                            objChitiet.So_tin_chi_tien_quyet = dvCTDT.Item(idxMon)("So_tin_chi_tien_quyet")
                            objChitiet.Mon_thuc_hanh = dvCTDT.Item(idxMon)("Mon_thuc_hanh")
                            objChitiet.Mon_tot_nghiep = dvCTDT.Item(idxMon)("Mon_tot_nghiep")
                            objChitiet.Mon_dk_tn = dvCTDT.Item(idxMon)("Mon_dk_tn")
                            objChitiet.Mon_khoa_luan = dvCTDT.Item(idxMon)("Mon_khoa_luan")
                            objChitiet.So_hoc_trinh_thuc_hanh = dvCTDT.Item(idxMon)("So_hoc_trinh_thuc_hanh")
                            objChitiet.Mon_ly_thuyet_thuc_hanh = dvCTDT.Item(idxMon)("Mon_ly_thuyet_thuc_hanh")
                            ' Ma_khoa_phu_trach is the only field taken through ToString, so a
                            ' null becomes an empty string instead of an error.
                            objChitiet.Ma_khoa_phu_trach = dvCTDT.Item(idxMon)("Ma_khoa_phu_trach").ToString
                            objChitiet.Mien_hoc_phi = dvCTDT.Item(idxMon)("Mien_hoc_phi")
                            objChitiet.Thang_nhap_diem = dvCTDT.Item(idxMon)("Thang_nhap_diem")
                            objChitiet.UserName = gobjUser.UserName
                            ' The entity goes to the update keyed by the row's ID_dt_mon, and
                            ' Thang_nhap_diem is also written through its own call with the same
                            ' key.
                            clsCTDT.Update_ChuongTrinhDaoTaoChiTiet(objChitiet, dvCTDT.Item(idxMon)("ID_dt_mon"))
                            clsCTDT.Update_svChuongTrinhDaoTaoChiTiet_ThangNhapDiem(objChitiet.Thang_nhap_diem, dvCTDT.Item(idxMon)("ID_dt_mon"))

                            NoiDung = NoiDung & dvCTDT.Item(idxMon)("Ky_hieu").ToString & "; "
                        End If
                    End If
                End If
            Next idxMon

            ' One log entry is written per save, even when no row was modified.
            SaveLog(LoaiSuKien.Sua, NoiDung)

            ' AcceptChanges marks every row of both whole tables Unchanged, including rows hidden
            ' by the filters and rows skipped above.
            dv.Table.AcceptChanges()
            dvCTDT.Table.AcceptChanges()
            Thongbao("Cập nhật thành công", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Sends a copy of the detail table to frmReportView under the report key
    ''' ChuongTrinhDaoTaotheoky. dv.Table.Copy takes every row of the table, so the detail filters
    ''' on this form do not narrow the report. The subtitle joins the Ten_he, Khoa_hoc and
    ''' Ten_chuyen_nganh of the current master row.
    ''' </summary>
    Private Sub cmdPrint_Ky_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_Ky.Click
        Try
            Dim dv As DataView = CType(Me.grdViewCTDTChiTiet.DataSource, DataView)
            Dim dvCTDT As DataView = CType(Me.grdViewCTDT.DataSource, DataView)

            Dim dt As DataTable
            dt = dv.Table.Copy
            Dim strTitle As String = "CHƯƠNG TRÌNH ĐÀO TẠO CHI TIẾT"
            Dim strSubTitle As String = "Hệ: " & dvCTDT(grdViewCTDT.CurrentRow.Index)("Ten_he").ToString & " - Khóa: " & dvCTDT(grdViewCTDT.CurrentRow.Index)("Khoa_hoc").ToString & " - Chuyên ngành: " & dvCTDT(grdViewCTDT.CurrentRow.Index)("Ten_chuyen_nganh").ToString

            'Goi report
            Dim obj As New frmReportView
            obj.ShowDialog("ChuongTrinhDaoTaotheoky", dt, strTitle, strSubTitle, "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Same as cmdPrint_Ky_Click except for the report key ChuongTrinhDaoTaoKhoiKienThuc; it also
    ''' prints the full detail table.
    ''' </summary>
    Private Sub cmdPrint_KThuc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_KThuc.Click
        Try
            Dim dv As DataView = CType(Me.grdViewCTDTChiTiet.DataSource, DataView)
            Dim dvCTDT As DataView = CType(Me.grdViewCTDT.DataSource, DataView)
            Dim dt As DataTable
            dt = dv.Table.Copy
            Dim strTitle As String = "CHƯƠNG TRÌNH ĐÀO TẠO CHI TIẾT"
            Dim strSubTitle As String = "Hệ: " & dvCTDT(grdViewCTDT.CurrentRow.Index)("Ten_he").ToString & " - Khóa: " & dvCTDT(grdViewCTDT.CurrentRow.Index)("Khoa_hoc").ToString & " - Chuyên ngành: " & dvCTDT(grdViewCTDT.CurrentRow.Index)("Ten_chuyen_nganh").ToString

            'Goi report
            Dim obj As New frmReportView
            obj.ShowDialog("ChuongTrinhDaoTaoKhoiKienThuc", dt, strTitle, strSubTitle, "", "", False)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

#Region "MnuCommand"
    ''' <summary>
    ''' When frmChuongTrinhDaotaoAdd reports success through Tag "1", the master list is reloaded
    ''' and the four combos are set to the dialog's choices. Loader is True, so each assignment runs
    ''' its SelectedIndexChanged handler, and the filter and dependent combos follow. The last grid
    ''' row is then selected, and frmChuongTrinhDaoTaoChonMon opens for ID_dt_new.
    ''' </summary>
    Private Sub mnuAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd.Click
        Try
            Dim frmDlg As frmChuongTrinhDaotaoAdd = New frmChuongTrinhDaotaoAdd

            Call frmDlg.ShowDialog(clsCTDT)

            If frmDlg.Tag = "1" Then
                grdViewCTDT.DataSource = clsCTDT.Load_ChuongTrinhDaoTao_List(gobjUser.dsID_dt).DefaultView
                Me.cmbID_he.SelectedValue = frmDlg.cmbID_he.SelectedValue
                Me.cmbID_khoa.SelectedValue = frmDlg.cmbID_khoa.SelectedValue
                Me.cmbKhoa_hoc.SelectedValue = frmDlg.cmbKhoa_hoc.SelectedValue
                Me.cmbID_chuyen_nganh.SelectedValue = frmDlg.cmbID_chuyen_nganh.SelectedValue
                ' Selecting Rows(Count - 1) needs at least one row left after filtering; with
                ' none, the indexer throws into the Catch.
                grdViewCTDT.Rows(grdViewCTDT.Rows.Count - 1).Selected = True

                Dim frmChonMon As New frmChuongTrinhDaoTaoChonMon
                ' The current detail table is reached late-bound through DataSource.Table and
                ' handed to the picker. A detail list must already be bound for this to succeed.
                Dim dtMonHoc As DataTable = Me.grdViewCTDTChiTiet.DataSource.Table
                frmChonMon.ShowDialog(clsCTDT, frmDlg.ID_he, frmDlg.ID_dt_new, dtMonHoc)
                If frmChonMon.Tag = "1" Then
                    Me.grdViewCTDTChiTiet.DataSource = clsCTDT.DanhSachChuongTrinhDaoTaoChiTiet(frmDlg.ID_dt_new).DefaultView
                    ' txtTong_so_mon gets the count of the freshly bound detail view.
                    Me.txtTong_so_mon.Text = Me.grdViewCTDTChiTiet.DataSource.Count
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the current master row only when CheckExist_ChuongTrinhDaoTao_Diem(ID_dt, 0) returns
    ''' 0 or less. The steps run in this order: detail rows one by one by ID_dt_mon, then constraint
    ''' rows, then the log entry, which must be built before the cached entity is removed, then the
    ''' master record, the cache removal, a list reload, and a direct call to
    ''' cmbID_he_SelectedIndexChanged that reapplies the combo filter to the new view.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        Try
            Dim dv As DataView = grdViewCTDT.DataSource
            If dv Is Nothing Or dv.Count = 0 Then Exit Sub
            If grdViewCTDT.CurrentRow.Index >= 0 Then
                If Thongbao("Chắc chắn bạn muốn xoá chương trình đào tạo này không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                    Dim dvCTDT As DataView = CType(Me.grdViewCTDT.DataSource, DataView)
                    Dim ID_dt As Integer = dvCTDT(grdViewCTDT.CurrentRow.Index)("ID_dt")
                    If clsCTDT.CheckExist_ChuongTrinhDaoTao_Diem(ID_dt, 0) <= 0 Then


                        Dim idx As Integer = clsCTDT.Tim_idx(ID_dt)
                        If idx >= 0 Then
                            For i As Integer = 0 To clsCTDT.get_ChuongTrinhDaoTao(idx).ChuongTrinhDaoTaoChiTiet.Count - 1
                                Dim obj As New GarviLin.Entity.Entity.ChuongTrinhDaoTaoChiTiet
                                obj = clsCTDT.get_ChuongTrinhDaoTao(idx).ChuongTrinhDaoTaoChiTiet.get_ChuongTrinhDaoTaoChiTiet(i)
                                clsCTDT.Delete_ChuongTrinhDaoTaoChiTiet(obj.ID_dt_mon)
                            Next i

                            ' Constraints are visited from the last index down. If XoaMonRangBuoc
                            ' removes entries from the cached collection, the indexes still to be
                            ' visited do not shift.
                            For i As Integer = clsCTDT.get_ChuongTrinhDaoTao(idx).ChuongTrinhDaoTaoRangBuoc.Count - 1 To 0 Step -1
                                Dim obj As New GarviLin.Entity.Entity.ChuongTrinhDaoTaoMonHocRangBuoc
                                obj = clsCTDT.get_ChuongTrinhDaoTao(idx).ChuongTrinhDaoTaoRangBuoc.get_ChuongTrinhDaoTaoRangBuoc(i)
                                clsCTDT.XoaMonRangBuoc(obj.ID_dt, obj.ID_mon, obj.ID_mon_rb)
                            Next i

                            Dim NoiDung As String = "Xoá chương trình đào tạo"
                            NoiDung = NoiDung & " Hệ " & clsCTDT.get_ChuongTrinhDaoTao(idx).Ten_he
                            NoiDung = NoiDung & " Khoa " & clsCTDT.get_ChuongTrinhDaoTao(idx).Ten_khoa
                            NoiDung = NoiDung & " Khoá " & clsCTDT.get_ChuongTrinhDaoTao(idx).Khoa_hoc.ToString
                            NoiDung = NoiDung & " Chuyên ngành " & clsCTDT.get_ChuongTrinhDaoTao(idx).Chuyen_nganh
                            SaveLog(LoaiSuKien.Xoa, NoiDung)

                            clsCTDT.Delete_ChuongTrinhDaoTao(clsCTDT.get_ChuongTrinhDaoTao(idx).ID_dt)
                            clsCTDT.Remove(idx)
                            grdViewCTDT.DataSource = clsCTDT.Load_ChuongTrinhDaoTao_List(gobjUser.dsID_dt).DefaultView
                            Call cmbID_he_SelectedIndexChanged(Nothing, Nothing)
                            Thongbao("Xoá chương trình đào tạo thành công", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                        End If
                    Else
                        Thongbao("Chương trình đào tạo này đã nhập điểm, bạn không thể xoá được", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)

                    End If


                End If
            Else
                Thongbao("Bạn hãy chọn 1 chương trình đào tạo để xoá", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Passes the current master row's keys, including So, to frmChuongTrinhDaotaoSaoChep. On Tag
    ''' "1" the list is reloaded and the combos are set from the dialog's target combos (cmbID_he1
    ''' and the others), which re-filters the grid through their handlers.
    ''' </summary>
    Private Sub mnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        Try
            Dim dv As DataView = grdViewCTDT.DataSource
            If dv Is Nothing Or dv.Count = 0 Then Exit Sub
            If grdViewCTDT.CurrentRow.Index >= 0 Then
                Dim frmSaoChep As New frmChuongTrinhDaotaoSaoChep()
                Dim dvv As DataView
                Dim ID_dt, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, So As Integer
                dvv = CType(Me.grdViewCTDT.DataSource, DataView)

                ID_he = dvv.Item(grdViewCTDT.CurrentRow.Index)("ID_he")
                ID_khoa = dvv.Item(grdViewCTDT.CurrentRow.Index)("ID_khoa")
                Khoa_hoc = dvv.Item(grdViewCTDT.CurrentRow.Index)("Khoa_hoc")
                ID_chuyen_nganh = dvv.Item(grdViewCTDT.CurrentRow.Index)("ID_chuyen_nganh")
                ID_dt = dvv.Item(grdViewCTDT.CurrentRow.Index)("ID_dt")
                So = dvv.Item(grdViewCTDT.CurrentRow.Index)("So")

                frmSaoChep.ShowDialog(clsCTDT, ID_he, ID_khoa, Khoa_hoc, ID_chuyen_nganh, ID_dt, So)

                If frmSaoChep.Tag = "1" Then
                    grdViewCTDT.DataSource = clsCTDT.Load_ChuongTrinhDaoTao_List(gobjUser.dsID_dt).DefaultView
                    Me.cmbID_he.SelectedValue = frmSaoChep.cmbID_he1.SelectedValue
                    Me.cmbID_khoa.SelectedValue = frmSaoChep.cmbID_khoa1.SelectedValue
                    Me.cmbKhoa_hoc.SelectedValue = frmSaoChep.cmbKhoa_hoc1.SelectedValue
                    Me.cmbID_chuyen_nganh.SelectedValue = frmSaoChep.cmbID_chuyen_nganh1.SelectedValue
                    Thongbao("Đã sao chép thành công chương trình đào tạo", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                End If
            Else
                Thongbao("Bạn hãy chọn 1 chương trình đào tạo để sao chép", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the master list when the import dialog sets Tag to "1". Reassigning DataSource
    ''' raises DataSourceChanged, which reloads the detail grid through grdViewCTDT_CellClick.
    ''' </summary>
    Private Sub mnuImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImport.Click
        Dim frmDlg As frmChuongTrinhDaoTaoImport = New frmChuongTrinhDaoTaoImport

        Call frmDlg.ShowDialog(clsCTDT)

        If frmDlg.Tag = "1" Then
            grdViewCTDT.DataSource = clsCTDT.Load_ChuongTrinhDaoTao_List(gobjUser.dsID_dt).DefaultView

        End If
    End Sub
    ''' <summary>
    ''' Uses the mID_he and mID_dt kept by grdViewCTDT_CellClick, not a fresh read of the grid. When
    ''' the dialog returns Tag "1", the detail grid is rebound for mID_dt.
    ''' </summary>
    Private Sub mnuAdd_mon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAdd_mon.Click
        Try
            Dim frmDlg As frmChuongTrinhDaoTaoChonMon = New frmChuongTrinhDaoTaoChonMon
            Dim dtMonHoc As DataTable = Me.grdViewCTDTChiTiet.DataSource.Table

            Call frmDlg.ShowDialog(clsCTDT, mID_he, mID_dt, dtMonHoc)
            If frmDlg.Tag = "1" Then
                Me.grdViewCTDTChiTiet.DataSource = clsCTDT.DanhSachChuongTrinhDaoTaoChiTiet(mID_dt).DefaultView
                Me.txtTong_so_mon.Text = Me.grdViewCTDTChiTiet.DataSource.Count
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the current detail row when CheckExist_ChuongTrinhDaoTao_Diem(ID_dt, ID_mon) returns
    ''' 0 or less. Otherwise it shows why and opens frmChuongTrinhDaoTaoMonHocDongBoXemDiem for that
    ''' program and subject.
    ''' </summary>
    Private Sub mnuDelete_mon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete_mon.Click
        Try
            If Thongbao("Chắc chắn bạn muốn xoá học phần này không?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter) = MsgBoxResult.Yes Then
                Dim dv As DataView
                dv = CType(Me.grdViewCTDTChiTiet.DataSource, DataView)
                ' This local mID_dt hides the field of the same name, so the field set by
                ' grdViewCTDT_CellClick stays unchanged.
                Dim mID_dt As Integer = dv(grdViewCTDTChiTiet.CurrentRow.Index)("ID_dt")
                Dim ID As Integer = dv(grdViewCTDTChiTiet.CurrentRow.Index)("ID_mon")
                ' mID_mon holds the Ten_mon text, used only in the log message.
                Dim mID_mon As String = dv(grdViewCTDTChiTiet.CurrentRow.Index)("Ten_mon").ToString
                Dim mID_dt_mon As Integer = dv(grdViewCTDTChiTiet.CurrentRow.Index)("ID_dt_mon")
                If clsCTDT.CheckExist_ChuongTrinhDaoTao_Diem(mID_dt, ID) <= 0 Then

                    ' The database row is deleted first. Then the matching entity is removed from
                    ' clsCTDT's cache, so later lookups through Tim_idx no longer find it.
                    clsCTDT.Delete_ChuongTrinhDaoTaoChiTiet(mID_dt_mon)

                    Dim idx, idx_mon As Integer
                    idx = clsCTDT.Tim_idx(mID_dt)
                    If idx >= 0 Then
                        idx_mon = clsCTDT.get_ChuongTrinhDaoTao(idx).ChuongTrinhDaoTaoChiTiet.Tim_idx(ID)
                        If idx_mon >= 0 Then
                            clsCTDT.get_ChuongTrinhDaoTao(idx).ChuongTrinhDaoTaoChiTiet.Remove(idx_mon)
                        End If
                    End If

                    Dim NoiDung As String = "Xoá học phần " & mID_mon & " trong chương trình đào tạo"
                    NoiDung = NoiDung & " Hệ " & clsCTDT.get_ChuongTrinhDaoTao(idx).Ten_he
                    NoiDung = NoiDung & " Khoa " & clsCTDT.get_ChuongTrinhDaoTao(idx).Ten_khoa
                    NoiDung = NoiDung & " Khoá " & clsCTDT.get_ChuongTrinhDaoTao(idx).Khoa_hoc.ToString
                    NoiDung = NoiDung & " Chuyên ngành " & clsCTDT.get_ChuongTrinhDaoTao(idx).Chuyen_nganh
                    SaveLog(LoaiSuKien.Xoa, NoiDung)

                    ' Deleting through the view and then calling AcceptChanges removes the row
                    ' from the table at once. It is neither shown nor left in Deleted state for
                    ' cmdSave_Click.
                    dv(grdViewCTDTChiTiet.CurrentRow.Index).Delete()
                    dv.Table.AcceptChanges()
                    Thongbao("Xoá học phần thành công", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                Else
                    Thongbao("Học phần này đã nhập điểm, bạn không thể xoá được", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
                    Dim frm As New frmChuongTrinhDaoTaoMonHocDongBoXemDiem
                    frm.Text = "Danh sách sinh viên có điểm học phần"
                    frm.ShowDialog(0, 0, mID_dt, ID)
                End If

            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the detail grid to Excel with two title rows: a fixed heading spanning A1:W1, and
    ''' the current master row's names in A2:W2. The Catch does not rethrow and the cursor is reset
    ''' after the Try, so the wait cursor always ends.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim dvLst As DataView = CType(grdViewCTDT.DataSource, DataView)
            Dim xls As New GarviLin.UniLibrary.ExportToExcel
            Dim title As New ArrayList
            title.Add(New GarviLin.UniLibrary.Xls_title("A1", "W1", "CHƯƠNG TRÌNH ĐÀO TẠO CHI TIẾT", New Font("Arial", 14, FontStyle.Bold), Color.Black))
            title.Add(New GarviLin.UniLibrary.Xls_title("A2", "W2", "Hệ:" & dvLst(grdViewCTDT.CurrentRow.Index)("Ten_he") & " - Khoa:" & dvLst(grdViewCTDT.CurrentRow.Index)("Ten_khoa") & " - Khóa học:" & dvLst(grdViewCTDT.CurrentRow.Index)("Khoa_hoc") & " - Chuyên ngành:" & dvLst(grdViewCTDT.CurrentRow.Index)("Ten_chuyen_nganh"), New Font("Arial", 12, FontStyle.Bold), Color.Black))
            Dim header As String = ""

            xls.ExportFromDataGridViewToExcel(grdViewCTDTChiTiet, title, 4, 1, "Times New Roman", 12)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub cmdSoSanh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSoSanh.Click
        Dim objCTĐT As New frmChuongTrinhDaoTaoSoSanh
        objCTĐT.ShowDialog()
    End Sub
    Private Sub mnuCong_thuc_mon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCong_thuc_mon.Click
        Dim objCTĐT As New frmChuongTrinhDaotaoCongthucDiem
        ' Opened with Show, unlike the other dialogs here, so the user can keep working in this
        ' form while it is open.
        objCTĐT.Show()
    End Sub
    Private Sub mnuHocPhanTuongDuong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHocPhanTuongDuong.Click
        Dim frm As New frmMonHocTuongDuong
        frm.ShowDialog()
    End Sub
    Private Sub mnuHocPhanAnhXa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHocPhanAnhXa.Click
        Dim frm As New frmChuongTrinhDaoTaoMonHocAnhXa
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same row-reading pattern as cmdGanLopHoc_Click, opening frmChuongTrinhDaotaoChuyenDiemMonHoc
    ''' with clsCTDT and the current row's five keys. It shows the same prompt as that handler when
    ''' no row is current.
    ''' </summary>
    Private Sub mnuThaythe_mon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuThaythe_mon.Click
        Try
            If grdViewCTDT.CurrentRow Is Nothing = False Then
                Dim frmDlg As frmChuongTrinhDaotaoChuyenDiemMonHoc = New frmChuongTrinhDaotaoChuyenDiemMonHoc
                Dim dv As DataView = CType(Me.grdViewCTDT.DataSource, DataView)

                Dim iID_he As Integer = dv(grdViewCTDT.CurrentRow.Index)("ID_he")
                Dim iID_khoa As Integer = dv(grdViewCTDT.CurrentRow.Index)("ID_khoa")
                Dim iKhoa_hoc As Integer = dv(grdViewCTDT.CurrentRow.Index)("Khoa_hoc")
                Dim iID_chuyen_nganh As Integer = dv(grdViewCTDT.CurrentRow.Index)("ID_chuyen_nganh")
                Dim iID_dt As Integer = dv(grdViewCTDT.CurrentRow.Index)("ID_dt")

                frmDlg.ShowDialog(clsCTDT, iID_he, iID_khoa, iKhoa_hoc, iID_chuyen_nganh, iID_dt)
            Else
                Thongbao("Bạn hãy chọn 1 chương trình đào tạo để gán lớp", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

#Region "DataGridView command"

    ''' <summary>
    ''' Handles DataSourceChanged, Click and CurrentCellChanged, so any rebind of the master grid or
    ''' move of its current cell reloads the detail side. It records mID_dt and mID_he (0 when no
    ''' row is current), calls Load_CTDTChiTiet for that ID, binds the DefaultView returned by
    ''' DanhSachChuongTrinhDaoTaoChiTiet, and shows the count.
    ''' </summary>
    Private Sub grdViewCTDT_CellClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdViewCTDT.DataSourceChanged, grdViewCTDT.Click, grdViewCTDT.CurrentCellChanged
        Try
            If Loader = True Then
                Dim dv As DataView = CType(Me.grdViewCTDT.DataSource, DataView)
                If Me.grdViewCTDT.CurrentRow Is Nothing = False Then
                    mID_dt = dv(grdViewCTDT.CurrentRow.Index)("ID_dt")
                    mID_he = dv(grdViewCTDT.CurrentRow.Index)("ID_he")
                Else
                    mID_dt = 0
                    mID_he = 0
                End If
                clsCTDT.Load_CTDTChiTiet(mID_dt)
                Me.grdViewCTDTChiTiet.DataSource = clsCTDT.DanhSachChuongTrinhDaoTaoChiTiet(mID_dt).DefaultView
                lblTong_so.Text = Me.grdViewCTDTChiTiet.DataSource.Count.ToString

                ' Resetting the two detail filter combos raises cmbKy_thu_SelectedIndexChanged
                ' whenever the index actually changes. With Loader True, that handler reapplies
                ' the text-box filters to the newly bound view.
                Me.cmbKien_thuc.SelectedIndex = -1
                Me.cmbKy_thu.SelectedIndex = -1
                If Not Me.grdViewCTDT.CurrentRow Is Nothing And Not Me.Loader Then
                    Me.mIdx = Me.grdViewCTDT.CurrentRow.Index
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' An attached DataError handler, even an empty one, stops the DataGridView from showing its
    ''' default error dialog. Bad cell values, such as a Kien_thuc ID missing from the combo list,
    ''' are ignored without a message.
    ''' </summary>
    Private Sub grdViewCTDTChiTiet_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewCTDTChiTiet.DataError
        Try
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The same suppression of the default DataError dialog, for the master grid.
    ''' </summary>
    Private Sub grdViewCTDT_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewCTDT.DataError
        Try
        Catch ex As Exception
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Created in Load and shared with the dialogs opened from this form. Save and both delete
    ''' paths find cached programs in it through Tim_idx and get_ChuongTrinhDaoTao.
    ''' </summary>
    Private clsCTDT As GarviLin.BLL.Business.ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' Initialized with the field declaration, which runs when the form is constructed, so gobjUser
    ''' must already be set before this form is created.
    ''' </summary>
    Private clsLop As GarviLin.BLL.Business.Lop_BLL = New GarviLin.BLL.Business.Lop_BLL(gobjUser.dsID_lop_sql)
    Private mIdx As Integer = 0

End Class

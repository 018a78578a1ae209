' Compares two training programmes and shows what the second one adds. The combos without a "2"
' suffix filter grdViewCTDT, and the "2" combos filter grdViewCTDT2. Selecting a row in the first
' grid loads its course table into mdtCTDTChiTiet1. Clicking the second grid loads that
' programme's courses, removes every course whose ID_mon is already in mdtCTDTChiTiet1, and binds
' what is left to grdViewCTDTChiTiet. Each combo handler rebuilds a RowFilter for its own grid
' from all four combos on its side, and the shared Loader flag keeps handlers quiet while the form
' loads or while a handler refills another combo. The course grid can then be narrowed by
' knowledge block, semester, code or name, and exported to Excel.
#Region " Imports "

Imports GarviLin

#End Region

#Region " Code "

Public Class frmChuongTrinhDaoTaoSoSanh

#Region " Declare variables "
    ''' <summary>
    ''' ID_dt of the current row in grid 1 and in grid 2. Each is set to 0 when its grid has no
    ''' current row, and that 0 is still passed to Load_CTDTChiTiet.
    ''' </summary>
    Private mID_dt As Integer = 0, mID_dt2 As Integer = 0
    ''' <summary>
    ''' Course tables of the two programmes. mdtCTDTChiTiet1 is the baseline filled by
    ''' grdViewCTDT_CellClick. mdtCTDTChiTiet2 is rebuilt on each click in grid 2, gains a
    ''' Trung_nganh_1 column and ends up holding only the courses missing from the baseline. While
    ''' mdtCTDTChiTiet1 is still Nothing, grdViewCTDT2_Click throws and only shows the message.
    ''' </summary>
    Public mdtCTDTChiTiet1, mdtCTDTChiTiet2 As DataTable
    ''' <summary>
    ''' ID_he of the current row in each grid, read at the same moment as the ID_dt values above.
    ''' </summary>
    Private mID_he As Integer = 0, mID_he2 As Integer = 0
    ''' <summary>
    ''' Re-entrancy guard for every combo and grid handler. It is False during Form Load, so events
    ''' raised by binding are ignored. Handlers also switch it off briefly while refilling a
    ''' dependent combo, so the refill does not start another cascade. The catch blocks of the
    ''' filter handlers set it back to True, so one exception does not leave every handler disabled.
    ''' </summary>
    Private Loader As Boolean = False
    ''' <summary>
    ''' Replaced with a new instance on Load and on every grid selection, so cmdSave_Click looks
    ''' things up in whichever programme details were loaded last.
    ''' </summary>
    Private clsCTDT As BLL.Business.ChuongTrinhDaoTao_BLL
    ''' <summary>
    ''' Created during field initialisation from gobjUser.dsID_lop_sql, so gobjUser must already be
    ''' filled when the form is constructed. It supplies every lookup table for both sets of filter
    ''' combos.
    ''' </summary>
    Private clsLop As New BLL.Business.Lop_BLL(gobjUser.dsID_lop_sql)
    ''' <summary>
    ''' Row index last selected in grid 1 and grid 2; each is recorded only while flg is False.
    ''' </summary>
    Dim mIdx As Integer = 0, mIdx2 As Integer = 0

    ''' <summary>
    ''' While True, the grid handlers leave mIdx and mIdx2 unchanged.
    ''' </summary>
    Dim flg As Boolean = False
#End Region

#Region " Private method "
    ''' <summary>
    ''' Fills both sets of filter combos and the knowledge-block combo. The first exception stops
    ''' the method, reports the message, and leaves the remaining combos unfilled.
    ''' </summary>
    Private Sub LoadComboBox()
        Try
            Dim clsDanhMuc As New BLL.Business.DanhMuc_BLL

            Dim dt As New DataTable
            dt = clsLop.He_dao_tao
            dt.DefaultView.Sort = "Ten_he"
            ' The sort string set on the DefaultView is reused to build a fresh DataView over a
            ' separate Copy for each combo. The two sides therefore never share a table or view,
            ' and selecting on one side cannot move the other.
            FillCombo(cmbID_he, New DataView(dt.Copy, "", dt.DefaultView.Sort, DataViewRowState.CurrentRows))
            FillCombo(cmbID_he2, New DataView(dt.Copy, "", dt.DefaultView.Sort, DataViewRowState.CurrentRows))
            dt = clsLop.Khoa
            dt.DefaultView.Sort = "Ten_khoa"
            FillCombo(cmbID_khoa, New DataView(dt.Copy, "", dt.DefaultView.Sort, DataViewRowState.CurrentRows))
            FillCombo(cmbID_khoa2, New DataView(dt.Copy, "", dt.DefaultView.Sort, DataViewRowState.CurrentRows))
            dt = clsLop.Khoa_hoc
            ' Sorted descending on Khoa_hoc, so the largest cohort value is listed first in both
            ' cohort combos.
            dt.DefaultView.Sort = "Khoa_hoc DESC"
            FillCombo(cmbKhoa_hoc, New DataView(dt.Copy, "", dt.DefaultView.Sort, DataViewRowState.CurrentRows))
            FillCombo(cmbKhoa_hoc2, New DataView(dt.Copy, "", dt.DefaultView.Sort, DataViewRowState.CurrentRows))
            dt = clsLop.Chuyen_nganh_dao_tao
            dt.DefaultView.Sort = "Ten_chuyen_nganh"
            FillCombo(cmbID_chuyen_nganh, New DataView(dt.Copy, "", dt.DefaultView.Sort, DataViewRowState.CurrentRows))
            FillCombo(cmbID_chuyen_nganh2, New DataView(dt.Copy, "", dt.DefaultView.Sort, DataViewRowState.CurrentRows))

            ' Supplies the SelectedValue used for the Kien_thuc condition in
            ' cmbKy_thu_SelectedIndexChanged.
            dt = clsDanhMuc.DanhMuc_Load("svChuongTrinhDaoTaoKienThuc", "ID_kien_thuc", "Ten_kien_thuc")
            FillCombo(cmbKien_thuc, dt)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the course grid's columns by hand in a fixed order. Each DataPropertyName must match
    ''' a column of the table bound in grdViewCTDT2_Click, otherwise that column stays empty.
    ''' Clearing first lets the method run again without duplicating columns.
    ''' </summary>
    Private Sub FormatDataViewCTDTChiTiet()
        Try
            Dim txtSTT_mon As DataGridViewTextBoxColumn
            Dim ctkKien_thuc As DataGridViewComboBoxColumn
            Dim txtKy_hieu As DataGridViewTextBoxColumn
            Dim txtTen_mon As DataGridViewTextBoxColumn
            Dim txtKy_thu As DataGridViewTextBoxColumn
            Dim txtTong_so_HT As DataGridViewTextBoxColumn
            Dim txtTong_thuc_hanh As DataGridViewTextBoxColumn
            Dim txtHe_so As DataGridViewTextBoxColumn
            Dim txtTong_so_tiet As DataGridViewTextBoxColumn
            Dim txtLy_thuyet As DataGridViewTextBoxColumn
            Dim txtThuc_hanh As DataGridViewTextBoxColumn
            Dim txtBai_tap As DataGridViewTextBoxColumn
            Dim txtBai_tap_lon As DataGridViewTextBoxColumn
            Dim txtTu_hoc As DataGridViewTextBoxColumn
            Dim txtNhom_tu_chon As DataGridViewTextBoxColumn

            Dim chkTu_chon As DataGridViewCheckBoxColumn
            Dim chkKhong_tinh_TBCHT As DataGridViewCheckBoxColumn
            Dim chkMon_thuc_hanh As DataGridViewCheckBoxColumn
            Dim chkMon_tot_nghiep As DataGridViewCheckBoxColumn
            Dim chkMon_dk_tn As DataGridViewCheckBoxColumn
            Dim chkMon_khoa_luan As DataGridViewCheckBoxColumn
            Dim chkMon_ly_thuyet_thuc_hanh As DataGridViewCheckBoxColumn

            Dim txtMa_khoa_phu_trach As DataGridViewTextBoxColumn
            Dim txtModifyUserName As DataGridViewTextBoxColumn
            Dim txtModifyDate As DataGridViewTextBoxColumn

            Dim dt As DataTable


            grdViewCTDTChiTiet.Columns.Clear()
            ' Users cannot drag columns, so the four frozen leading columns stay in the order they
            ' are added.
            grdViewCTDTChiTiet.AllowUserToOrderColumns = False

            ' STT_mon
            txtSTT_mon = New DataGridViewTextBoxColumn
            With txtSTT_mon
                .Name = "STT_mon"
                .DataPropertyName = "STT_mon"
                .HeaderText = "STT"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                ' Frozen columns stay in place during horizontal scrolling. STT_mon, Kien_thuc,
                ' Ky_hieu and Ten_mon are frozen and added first, which keeps the frozen block
                ' together at the left edge.
                .Frozen = True
            End With
            grdViewCTDTChiTiet.Columns.Add(txtSTT_mon)

            ' Kien_thuc
            Dim clsKienThuc As New BLL.Business.DanhMuc_BLL
            ' The combo column stores ID_kien_thuc in the bound Kien_thuc field and shows
            ' Ten_kien_thuc. A stored ID with no matching list item raises DataError, which
            ' grdViewCTDTChiTiet_DataError absorbs.
            dt = clsKienThuc.DanhMuc_Load("svChuongTrinhDaoTaoKienThuc", "ID_kien_thuc", "Ten_kien_thuc")
            ctkKien_thuc = New DataGridViewComboBoxColumn
            With ctkKien_thuc
                .Name = "Kien_thuc"
                .DataPropertyName = "Kien_thuc"
                .HeaderText = "Khối kiến thức"
                .Width = 200
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                .DefaultCellStyle.NullValue = 0
                .MaxDropDownItems = 10
                .FlatStyle = FlatStyle.Flat
                .DropDownWidth = 150
                .DataSource = dt
                .ValueMember = "ID_kien_thuc"
                .DisplayMember = "Ten_kien_thuc"
                .Frozen = True
            End With
            grdViewCTDTChiTiet.Columns.Add(ctkKien_thuc)

            txtKy_hieu = New DataGridViewTextBoxColumn
            With txtKy_hieu
                .Name = "Ky_hieu"
                .DataPropertyName = "Ky_hieu"
                .HeaderText = "Mã học phần"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' Code and name identify the course and are read-only; cmdSave_Click does not
                ' write either of them back.
                .ReadOnly = True
                .Frozen = True
            End With
            grdViewCTDTChiTiet.Columns.Add(txtKy_hieu)

            txtTen_mon = New DataGridViewTextBoxColumn
            With txtTen_mon
                .Name = "Ten_mon"
                .DataPropertyName = "Ten_mon"
                .HeaderText = "Tên học phần"
                .Width = 250
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
                .Frozen = True
            End With
            grdViewCTDTChiTiet.Columns.Add(txtTen_mon)

            ' Ky_thu
            txtKy_thu = New DataGridViewTextBoxColumn
            With txtKy_thu
                .Name = "Ky_thu"
                .DataPropertyName = "Ky_thu"
                .HeaderText = "Kỳ thứ"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(txtKy_thu)

            ' So_hoc_trinh
            txtTong_so_HT = New DataGridViewTextBoxColumn
            With txtTong_so_HT
                .Name = "So_hoc_trinh"
                .DataPropertyName = "So_hoc_trinh"
                .HeaderText = "Tổng số tín chỉ"
                .Width = 50
                ' The format "###,###.0" always shows one decimal and groups thousands with the
                ' current culture's separators. Under en-US, 3 shows as 3.0, 1234.5 as 1,234.5,
                ' and 0.5 as .5, because # drops the leading zero.
                .DefaultCellStyle.Format = "###,###.0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(txtTong_so_HT)

            ' So_hoc_trinh_thuc_hanh
            txtTong_thuc_hanh = New DataGridViewTextBoxColumn
            With txtTong_thuc_hanh
                .Name = "So_hoc_trinh_thuc_hanh"
                .DataPropertyName = "So_hoc_trinh_thuc_hanh"
                .HeaderText = "Số tín chỉ thực hành"
                .Width = 50
                .DefaultCellStyle.Format = "###,###.0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(txtTong_thuc_hanh)

            ' He_so
            txtHe_so = New DataGridViewTextBoxColumn
            With txtHe_so
                .Name = "He_so"
                .DataPropertyName = "He_so"
                .HeaderText = "Hệ số"
                .Width = 30
                .DefaultCellStyle.Format = "###,###.0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(txtHe_so)

            ' Ly_thuyet
            txtLy_thuyet = New DataGridViewTextBoxColumn
            With txtLy_thuyet
                .Name = "Ly_thuyet"
                .DataPropertyName = "Ly_thuyet"
                .HeaderText = "Lý thuyết"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(txtLy_thuyet)

            ' Thuc_hanh
            txtThuc_hanh = New DataGridViewTextBoxColumn
            With txtThuc_hanh
                .Name = "Thuc_hanh"
                .DataPropertyName = "Thuc_hanh"
                .HeaderText = "Thực hành"
                .Width = 45
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(txtThuc_hanh)

            ' Bai_tap
            txtBai_tap = New DataGridViewTextBoxColumn
            With txtBai_tap
                .Name = "Bai_tap"
                .DataPropertyName = "Bai_tap"
                .HeaderText = "Bài tập"
                .Width = 30
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(txtBai_tap)

            ' Bai_tap_lon
            txtBai_tap_lon = New DataGridViewTextBoxColumn
            With txtBai_tap_lon
                .Name = "Bai_tap_lon"
                .DataPropertyName = "Bai_tap_lon"
                .HeaderText = "Thảo luận"
                .Width = 35
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(txtBai_tap_lon)

            ' Tu_hoc
            txtTu_hoc = New DataGridViewTextBoxColumn
            With txtTu_hoc
                .Name = "Tu_hoc"
                .DataPropertyName = "Tu_hoc"
                .HeaderText = "Tự học"
                .Width = 35
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(txtTu_hoc)

            ' Tong_so_tiet
            txtTong_so_tiet = New DataGridViewTextBoxColumn
            With txtTong_so_tiet
                .Name = "Tong_so_tiet"
                .DataPropertyName = "Tong_so_tiet"
                .HeaderText = "Tổng số tiết"
                .Width = 43
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                ' Tong_so_tiet is display-only; cmdSave_Click reads no such field, so the total
                ' shown is whatever the data source holds.
                .ReadOnly = True
            End With
            grdViewCTDTChiTiet.Columns.Add(txtTong_so_tiet)
            ' Nhom_tu_chon
            txtNhom_tu_chon = New DataGridViewTextBoxColumn
            With txtNhom_tu_chon
                .Name = "Nhom_tu_chon"
                .DataPropertyName = "Nhom_tu_chon"
                .HeaderText = "Nhóm tự chọn"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(txtNhom_tu_chon)
            ' Tu_chon
            chkTu_chon = New DataGridViewCheckBoxColumn
            With chkTu_chon
                .Name = "Tu_chon"
                .DataPropertyName = "Tu_chon"
                .HeaderText = "Tự chọn"
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(chkTu_chon)

            ' Khong_tinh_TBCHT
            chkKhong_tinh_TBCHT = New DataGridViewCheckBoxColumn
            With chkKhong_tinh_TBCHT
                .Name = "Khong_tinh_TBCHT"
                .DataPropertyName = "Khong_tinh_TBCHT"
                .HeaderText = "Môn chứng chỉ hoặc không tính TBCHT"
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(chkKhong_tinh_TBCHT)

            ' Mon_thuc_hanh
            chkMon_thuc_hanh = New DataGridViewCheckBoxColumn
            With chkMon_thuc_hanh
                .Name = "Mon_thuc_hanh"
                .DataPropertyName = "Mon_thuc_hanh"
                .HeaderText = "Thực hành"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(chkMon_thuc_hanh)


            ' Mon_ly_thuyet_thuc_hanh
            chkMon_ly_thuyet_thuc_hanh = New DataGridViewCheckBoxColumn
            With chkMon_ly_thuyet_thuc_hanh
                .Name = "Mon_ly_thuyet_thuc_hanh"
                .DataPropertyName = "Mon_ly_thuyet_thuc_hanh"
                .HeaderText = "Môn LT và TH"
                .Width = 45
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(chkMon_ly_thuyet_thuc_hanh)

            ' Mon_tot_nghiep
            chkMon_tot_nghiep = New DataGridViewCheckBoxColumn
            With chkMon_tot_nghiep
                .Name = "Mon_tot_nghiep"
                .DataPropertyName = "Mon_tot_nghiep"
                .HeaderText = "Tốt nghiệp"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(chkMon_tot_nghiep)

            ' Mon_dk_tn
            chkMon_dk_tn = New DataGridViewCheckBoxColumn
            With chkMon_dk_tn
                .Name = "Mon_dk_tn"
                .DataPropertyName = "Mon_dk_tn"
                .HeaderText = "Điều kiện TN"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(chkMon_dk_tn)

            ' Mon_khoa_luan
            chkMon_khoa_luan = New DataGridViewCheckBoxColumn
            With chkMon_khoa_luan
                .Name = "Mon_khoa_luan"
                .DataPropertyName = "Mon_khoa_luan"
                .HeaderText = "Môn khóa luận"
                .Width = 50
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(chkMon_khoa_luan)

            ' Ma_khoa_phu_trach
            txtMa_khoa_phu_trach = New DataGridViewTextBoxColumn
            With txtMa_khoa_phu_trach
                .Name = "Ma_khoa_phu_trach"
                .DataPropertyName = "Ma_khoa_phu_trach"
                ' The note column is bound to Ma_khoa_phu_trach, and cmdSave_Click writes it back
                ' to the course entity.
                .HeaderText = "Ghi chú"
                .Width = 100
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = False
            End With
            grdViewCTDTChiTiet.Columns.Add(txtMa_khoa_phu_trach)

            ' ModifyUserName
            txtModifyUserName = New DataGridViewTextBoxColumn
            With txtModifyUserName
                .Name = "ModifyUserName"
                .DataPropertyName = "ModifyUserName"
                .HeaderText = "Người sửa"
                .Width = 80
                .DefaultCellStyle.NullValue = ""
                ' Modifier name and date are read-only here; cmdSave_Click sets UserName on the
                ' entity from gobjUser instead.
                .ReadOnly = True
            End With
            grdViewCTDTChiTiet.Columns.Add(txtModifyUserName)

            txtModifyDate = New DataGridViewTextBoxColumn
            With txtModifyDate
                .Name = "ModifyDate"
                .DataPropertyName = "ModifyDate"
                .HeaderText = "Ngày sửa"
                .Width = 100
                .DefaultCellStyle.NullValue = ""
                .ReadOnly = True
            End With
            grdViewCTDTChiTiet.Columns.Add(txtModifyDate)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub
#End Region

#Region " Event handle "

#Region " Form "
    ''' <summary>
    ''' Combos and column layouts are built before any data source is attached. Loader becomes True
    ''' only after both programme lists are bound, so the DataSourceChanged and CurrentCellChanged
    ''' events raised by binding do not load any course details.
    ''' </summary>
    Private Sub frmChuongTrinhDaoTaoList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            LoadComboBox()
            SetUpDataGridView(grdViewCTDT)
            SetUpDataGridView(grdViewCTDT2)
            SetUpDataGridView(grdViewCTDTChiTiet)
            FormatDataViewCTDTChiTiet()


            clsCTDT = New BLL.Business.ChuongTrinhDaoTao_BLL
            ' Both grids list the programmes given by gobjUser.dsID_dt. The second grid binds to a
            ' Copy, so each grid has its own table and DefaultView, and a RowFilter on one side
            ' never hides rows on the other.
            grdViewCTDT.DataSource = clsCTDT.Load_ChuongTrinhDaoTao_List(gobjUser.dsID_dt).DefaultView
            clsCTDT = New BLL.Business.ChuongTrinhDaoTao_BLL
            grdViewCTDT2.DataSource = clsCTDT.Load_ChuongTrinhDaoTao_List(gobjUser.dsID_dt).Copy.DefaultView
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub frmChuongTrinhDaoTaoList_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim rect As Rectangle = New Rectangle(0, 0, Me.Width, Me.Height)
        ' Fills a rectangle the size of the form with a gradient at 90 degrees, running from
        ' gBgColor1 at the top to gBgColor2 at the bottom. Using disposes the brush after every
        ' paint.
        Using gBrush As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(rect, gBgColor1, gBgColor2, 90.0F)
            e.Graphics.FillRectangle(gBrush, 0, 0, Me.Width, Me.Height)
        End Using
    End Sub

    Private Sub frmChuongTrinhDaoTaoList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The Delete key is handed to the shared HandleCombo_Delkey together with this form.
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
#End Region

#Region " ComboBox "


    ''' <summary>
    ''' Changing the programme type refills cmbID_khoa, with Loader off, from the table behind
    ''' clsLop.Khoa's DefaultView; no type condition is applied to it. The handler then rebuilds
    ''' grid 1's filter. The filter starts at "1=1" so each condition can be appended with " AND ",
    ''' and a combo whose SelectedValue is 0 or less adds nothing. Example: type 2 and faculty 5
    ''' chosen, other combos empty, gives "1=1 AND ID_he=2 AND ID_khoa=5".
    ''' </summary>
    Private Sub cmbID_he_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he.SelectedIndexChanged
        Try
            If Loader Then
                Loader = False
                Dim dv As DataView = clsLop.Khoa.DefaultView
                FillCombo(cmbID_khoa, dv.Table)
                Loader = True

                Dim dv2 As DataView = grdViewCTDT.DataSource
                dv2.RowFilter = "1=1"
                ' SelectedValue is an Object compared late-bound with 0. Values are appended
                ' unquoted, so these IDs and Khoa_hoc must be numeric for the RowFilter expression
                ' to parse.
                If cmbID_he.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_he=" & cmbID_he.SelectedValue.ToString
                End If
                If cmbID_khoa.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
                End If
                If cmbKhoa_hoc.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
                End If
                If cmbID_chuyen_nganh.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
                End If
            End If
        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Changing the faculty refills the specialisation and cohort combos for the chosen type and
    ''' faculty, passing 0 as the third argument of Chuyen_nganh_dao_tao. Both refills run with
    ''' Loader off, so their own handlers do not fire. Loader is restored before grid 1's four-part
    ''' filter is rebuilt.
    ''' </summary>
    Private Sub cmbID_Khoa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_khoa.SelectedIndexChanged
        Try
            If Loader Then
                Loader = False
                FillCombo(cmbID_chuyen_nganh, clsLop.Chuyen_nganh_dao_tao(cmbID_he.SelectedValue, cmbID_khoa.SelectedValue, 0).DefaultView, "ID_chuyen_nganh", "Ten_chuyen_nganh")

                Dim dv1 As DataView = clsLop.Khoa_hoc1(cmbID_he.SelectedValue, cmbID_khoa.SelectedValue).DefaultView

                dv1.Sort = "Khoa_hoc desc"
                ' With no type text the view filter is the always-true "1=1 "; otherwise it keeps
                ' only rows of the chosen ID_he.
                dv1.RowFilter = IIf(cmbID_he.Text = "", "1=1 ", "ID_he=" & cmbID_he.SelectedValue)
                FillCombo(cmbKhoa_hoc, dv1.Table)
                Loader = True

                Dim dv2 As DataView = grdViewCTDT.DataSource
                dv2.RowFilter = "1=1"
                If cmbID_he.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_he=" & cmbID_he.SelectedValue.ToString
                End If
                If cmbID_khoa.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
                End If
                If cmbKhoa_hoc.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
                End If
                If cmbID_chuyen_nganh.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
                End If
            End If
        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Reapplies grid 1's four-part filter when the cohort changes; the cohort condition uses
    ''' SelectedValue, not Text.
    ''' </summary>
    Private Sub cmbKhoa_hoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoa_hoc.SelectedIndexChanged
        Try
            If Loader Then
                Loader = False
                Dim IDkhoa_hoc As Integer = 0
                If Not cmbKhoa_hoc.Text = "" Then
                    IDkhoa_hoc = cmbKhoa_hoc.Text
                End If

                Loader = True

                Dim dv2 As DataView = grdViewCTDT.DataSource
                dv2.RowFilter = "1=1"
                If cmbID_he.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_he=" & cmbID_he.SelectedValue.ToString
                End If
                If cmbID_khoa.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
                End If
                If cmbKhoa_hoc.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
                End If
                If cmbID_chuyen_nganh.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
                End If
            End If
        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only while a specialisation is actually selected (SelectedIndex &gt;= 0), so clearing
    ''' or refilling the list does not reapply the filter.
    ''' </summary>
    Private Sub cmbID_chuyen_nganh_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_chuyen_nganh.SelectedIndexChanged
        Try
            If Loader And cmbID_chuyen_nganh.SelectedIndex >= 0 Then

                Dim dv2 As DataView = grdViewCTDT.DataSource
                dv2.RowFilter = "1=1"
                If cmbID_he.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_he=" & cmbID_he.SelectedValue.ToString
                End If
                If cmbID_khoa.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_khoa=" & cmbID_khoa.SelectedValue.ToString
                End If
                If cmbKhoa_hoc.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND Khoa_hoc=" & cmbKhoa_hoc.SelectedValue.ToString
                End If
                If cmbID_chuyen_nganh.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh.SelectedValue.ToString
                End If
                ' Publishes the chosen specialisation in the global gID_chuyen_nganh, or 0 when
                ' none is chosen; the second-side handler does not write it.
                If cmbID_chuyen_nganh.SelectedValue > 0 Then
                    gID_chuyen_nganh = cmbID_chuyen_nganh.SelectedValue
                Else
                    gID_chuyen_nganh = 0
                End If

            End If

        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves the semester and knowledge-block combos and the code and name text boxes.
    ''' It filters the view bound to the course grid by grdViewCTDT2_Click. Example: knowledge block
    ''' 3, semester "2" and code text "IT" give "1=1 AND Kien_thuc=3 AND Ky_thu=2 AND Ky_hieu Like
    ''' '%IT%'".
    ''' </summary>
    Private Sub cmbKy_thu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKy_thu.SelectedIndexChanged, cmbKien_thuc.SelectedIndexChanged, txtTen_mon.TextChanged, txtKy_hieu.TextChanged
        Try

            If Loader Then


                Dim mFilter As String
                Dim dv2 As DataView = grdViewCTDTChiTiet.DataSource
                mFilter = "1=1"
                ' Whether a knowledge block is chosen is judged by the combo's Text, but the value
                ' appended is its SelectedValue.
                If cmbKien_thuc.Text.Length > 0 Then mFilter &= " AND Kien_thuc=" & cmbKien_thuc.SelectedValue.ToString
                ' Ky_thu is appended as typed and unquoted, so only numeric semester text forms a
                ' valid expression; any other text ends in the catch and its message box.
                If cmbKy_thu.Text.Length > 0 Then mFilter &= " AND Ky_thu=" & cmbKy_thu.Text.Trim
                ' Single quotes are doubled so the typed text stays inside the quoted LIKE
                ' pattern, and the surrounding % turns it into a contains-match.
                If txtKy_hieu.Text.Length > 0 Then mFilter &= " AND Ky_hieu Like '%" & txtKy_hieu.Text.Trim.Replace("'", "''") & "%'"
                If txtTen_mon.Text.Length > 0 Then mFilter &= " AND Ten_mon Like '%" & txtTen_mon.Text.Trim.Replace("'", "''") & "%'"
                dv2.RowFilter = mFilter
                ' The count is read after RowFilter is applied, so it covers only the visible
                ' rows.
                lblTong_so.Text = "Tổng số HP:"
                lblTong_so.Text &= dv2.Count.ToString

            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Writes edits back. For each modified programme row in grid 1 it updates three header fields.
    ''' For each modified course row in the course grid it copies the editable fields into the
    ''' matching detail entity. It then logs the touched course codes and accepts changes on both
    ''' tables. All lookups go through clsCTDT, so they find only programmes and courses held by the
    ''' instance loaded last.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            Dim dv As DataView = grdViewCTDT.DataSource
            Dim idx As Integer = 0
            Dim idx_mon As Integer = 0

            ' Moving focus to a combo ends any cell edit in progress, so the edited value reaches
            ' its DataRow before RowState is checked.
            cmbID_he.Focus()

            For i As Integer = 0 To dv.Count - 1
                ' Only rows whose RowState is Modified are sent. A row whose ID_dt is not found
                ' (index below 0) is skipped without error.
                If dv.Item(i).Row.RowState = DataRowState.Modified Then

                    idx = clsCTDT.Tim_idx(dv.Item(i).Item("ID_dt"))
                    If idx >= 0 Then

                        Dim objCTDT As New Entity.Entity.ChuongTrinhDaoTao
                        objCTDT = clsCTDT.get_ChuongTrinhDaoTao(idx)

                        objCTDT.So_tin_chi = dv.Item(i).Item("So_tin_chi")
                        objCTDT.So_ky_hoc = dv.Item(i).Item("So_Ky_hoc")
                        objCTDT.So = dv.Item(i).Item("So")

                        clsCTDT.Update_ChuongTrinhDaoTao(objCTDT, dv.Item(i).Item("ID_dt"))

                    End If

                End If
            Next

            Dim mstrLog As String = ""

            ' The log heading is built from grid 1's current cell, so grid 1 must have one.
            idx = grdViewCTDT.CurrentCell.RowIndex
            If idx >= 0 Then
                mstrLog = "Cập nhật chương trìnhh đào tạo " & dv.Item(idx).Item("Ten_he").ToString & " " & dv.Item(idx).Item("Ten_khoa").ToString & " " & dv.Item(idx).Item("Khoa_hoc").ToString & " " & dv.Item(idx).Item("Ten_chuyen_nganh").ToString & " " & dv.Item(idx).Item("So").ToString & " bao gồm các học phần: "
            End If


            'CTDT chi tiet
            Dim dv2 As DataView = grdViewCTDTChiTiet.DataSource
            idx_mon = 0

            For i As Integer = 0 To dv2.Count - 1
                ' Each course update needs two lookups: first the programme by ID_dt, then the
                ' course inside that programme's detail collection by ID_mon. A missing index at
                ' either step skips the row.
                If dv2.Item(i).Row.RowState = DataRowState.Modified Then

                    idx = clsCTDT.Tim_idx(dv2.Item(i).Item("ID_dt"))

                    If idx >= 0 Then

                        idx_mon = clsCTDT.get_ChuongTrinhDaoTao(idx).ChuongTrinhDaoTaoChiTiet.Tim_idx(dv2.Item(i).Item("ID_mon"))

                        If idx_mon >= 0 Then

                            Dim objCTDT_chitiet As New Entity.Entity.ChuongTrinhDaoTaoChiTiet
                            objCTDT_chitiet = clsCTDT.get_ChuongTrinhDaoTao(idx).ChuongTrinhDaoTaoChiTiet.get_ChuongTrinhDaoTaoChiTiet(idx_mon)

                            objCTDT_chitiet.STT_mon = dv2.Item(i).Item("STT_mon")
                            objCTDT_chitiet.So_hoc_trinh = dv2.Item(i).Item("So_hoc_trinh")
                            objCTDT_chitiet.Ky_thu = dv2.Item(i).Item("Ky_thu")
                            objCTDT_chitiet.He_so = dv2.Item(i).Item("He_so")
                            objCTDT_chitiet.Ly_thuyet = dv2.Item(i).Item("Ly_thuyet")
                            objCTDT_chitiet.Thuc_hanh = dv2.Item(i).Item("Thuc_hanh")
                            objCTDT_chitiet.Bai_tap = dv2.Item(i).Item("Bai_tap")
                            objCTDT_chitiet.Bai_tap_lon = dv2.Item(i).Item("Bai_tap_lon")
                            objCTDT_chitiet.Tu_hoc = dv2.Item(i).Item("Tu_hoc")
                            objCTDT_chitiet.Tu_chon = dv2.Item(i).Item("Tu_chon")
                            objCTDT_chitiet.Khong_tinh_TBCHT = dv2.Item(i).Item("Khong_tinh_TBCHT")
                            objCTDT_chitiet.Kien_thuc = dv2.Item(i).Item("Kien_thuc")
                            objCTDT_chitiet.Nhom_tu_chon = dv2.Item(i).Item("Nhom_tu_chon")
                            ' So_tin_chi_tien_quyet has no grid column; its value comes straight
                            ' from the bound row.
                            objCTDT_chitiet.So_tin_chi_tien_quyet = dv2.Item(i).Item("So_tin_chi_tien_quyet")
                            objCTDT_chitiet.Mon_thuc_hanh = dv2.Item(i).Item("Mon_thuc_hanh")
                            objCTDT_chitiet.Mon_tot_nghiep = dv2.Item(i).Item("Mon_tot_nghiep")
                            objCTDT_chitiet.Mon_dk_tn = dv2.Item(i).Item("Mon_dk_tn")
                            objCTDT_chitiet.Mon_khoa_luan = dv2.Item(i).Item("Mon_khoa_luan")

                            objCTDT_chitiet.So_hoc_trinh_thuc_hanh = dv2.Item(i).Item("So_hoc_trinh_thuc_hanh")
                            objCTDT_chitiet.Mon_ly_thuyet_thuc_hanh = dv2.Item(i).Item("Mon_ly_thuyet_thuc_hanh")


                            objCTDT_chitiet.Ma_khoa_phu_trach = dv2.Item(i).Item("Ma_khoa_phu_trach")

                            objCTDT_chitiet.UserName = gobjUser.UserName

                            ' The record is addressed by the row's ID_dt_mon, not by the lookup
                            ' indexes used to find the entity.
                            clsCTDT.Update_ChuongTrinhDaoTaoChiTiet(objCTDT_chitiet, dv2.Item(i).Item("ID_dt_mon"))

                            ' Each updated course appends its code and "; " to the log text, for
                            ' example "... bao gồm các học phần: A1; B2; ".
                            mstrLog &= dv2.Item(i).Item("Ky_hieu").ToString & "; "
                        End If
                    End If

                End If
            Next

            SaveLog(LoaiSuKien.Sua, mstrLog)

            ' AcceptChanges returns every row to Unchanged, so a second save does not resend it.
            ' It runs only after all updates and the log succeed, because any exception jumps
            ' straight to the catch.
            dv.Table.AcceptChanges()
            dv2.Table.AcceptChanges()

            Thongbao("Cập nhật thành công", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#Region " DataGridView "

    ''' <summary>
    ''' Shared by grid 1's click, current-cell and data-source events and by grid 2's current-cell
    ''' and data-source events. In every case it reads grid 1's current row, so moving in grid 2
    ''' reloads the first programme as the baseline. It stores the loaded table in mdtCTDTChiTiet1
    ''' but binds nothing to the course grid; only grdViewCTDT2_Click does that.
    ''' </summary>
    Private Sub grdViewCTDT_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewCTDT.DataSourceChanged, grdViewCTDT.CurrentCellChanged, grdViewCTDT.Click, grdViewCTDT2.CurrentCellChanged, grdViewCTDT2.DataSourceChanged
        Try
            If Loader Then
                Dim dv As DataView = grdViewCTDT.DataSource

                If Not grdViewCTDT.CurrentRow Is Nothing Then
                    mID_dt = dv.Item(grdViewCTDT.CurrentRow.Index).Item("ID_dt")
                    mID_he = dv.Item(grdViewCTDT.CurrentRow.Index).Item("ID_he")
                Else
                    mID_dt = 0
                    mID_he = 0
                End If

                clsCTDT = New BLL.Business.ChuongTrinhDaoTao_BLL
                clsCTDT.Load_CTDTChiTiet(mID_dt)
                mdtCTDTChiTiet1 = clsCTDT.DanhSachChuongTrinhDaoTaoChiTiet(mID_dt)
                ' Clearing these combos, when they had a selection, raises their
                ' SelectedIndexChanged, which reruns the course-grid filter without their
                ' conditions.
                cmbKien_thuc.SelectedIndex = -1
                cmbKy_thu.SelectedIndex = -1
                If Not grdViewCTDT.CurrentRow Is Nothing And flg = False Then
                    mIdx = grdViewCTDT.CurrentRow.Index
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' An empty DataError handler suppresses the DataGridView's default error dialog, so values the
    ''' grid cannot show or parse, such as a Kien_thuc ID absent from the combo list, fail silently.
    ''' </summary>
    Private Sub grdViewCTDTChiTiet_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewCTDTChiTiet.DataError
        Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The same silent handling for both programme grids.
    ''' </summary>
    Private Sub grdViewCTDT_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdViewCTDT.DataError, grdViewCTDT2.DataError
        Try
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Exports the course grid, which holds the courses of programme 2 that are not in programme 1,
    ''' under two title rows spanning A to W. The first is a fixed heading; the second is built from
    ''' grid 1's current row (type, faculty, cohort, specialisation). With no current row in grid 1
    ''' that line throws and only the message is shown. The cursor is reset after the Try block, so
    ''' it returns to default whether or not the export succeeds.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click

        Cursor = Cursors.WaitCursor

        Try
            Dim dv As DataView = grdViewCTDT.DataSource
            Dim clsXLS As New GarviLin.UniLibrary.ExportToExcel
            Dim objXLS_title As UniLibrary.Xls_title
            Dim ArrXLS_title As New ArrayList()

            objXLS_title = New UniLibrary.Xls_title("A1", "W1", "CHƯƠNG TRÌNH ĐÀO TẠO CHI TIẾT", New Font("Arial", 14, FontStyle.Bold), Color.Black)
            ArrXLS_title.Add(objXLS_title)
            objXLS_title = New UniLibrary.Xls_title("A2", "W2", "Hệ:" & dv.Item(grdViewCTDT.CurrentRow.Index).Item("Ten_he") & " - Khoa:" & dv.Item(grdViewCTDT.CurrentRow.Index).Item("Ten_khoa") & " - Khóa học:" & dv.Item(grdViewCTDT.CurrentRow.Index).Item("Khoa_hoc") & " - Chuyên ngành:" & dv.Item(grdViewCTDT.CurrentRow.Index).Item("Ten_chuyen_nganh"), New Font("Arial", 12, FontStyle.Bold), Color.Black)
            ArrXLS_title.Add(objXLS_title)

            Dim tenLop As String = ""

            clsXLS.ExportFromDataGridViewToExcel(grdViewCTDTChiTiet, ArrXLS_title, 4, 1, "Times New Roman", 12)

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

        Cursor = Cursors.Default

    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Second-side counterpart of the type handler. It refills cmbID_khoa2 with Loader off, then
    ''' rebuilds the RowFilter on grid 2's own view from the four "2" combos only.
    ''' </summary>
    Private Sub cmbID_he2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_he2.SelectedIndexChanged
        Try
            If Loader Then
                Loader = False
                Dim dv As DataView = clsLop.Khoa.DefaultView
                FillCombo(cmbID_khoa2, dv.Table)
                Loader = True

                Dim dv2 As DataView = grdViewCTDT2.DataSource
                dv2.RowFilter = "1=1"
                If cmbID_he2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_he=" & cmbID_he2.SelectedValue.ToString
                End If
                If cmbID_khoa2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_khoa=" & cmbID_khoa2.SelectedValue.ToString
                End If
                If cmbKhoa_hoc2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND Khoa_hoc=" & cmbKhoa_hoc2.SelectedValue.ToString
                End If
                If cmbID_chuyen_nganh2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh2.SelectedValue.ToString
                End If
            End If
        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Refills the second side's specialisation and cohort combos from its own type and faculty,
    ''' then refilters grid 2. The first side's combos and grid are left untouched.
    ''' </summary>
    Private Sub cmbID_khoa2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_khoa2.SelectedIndexChanged
        Try
            If Loader Then
                Loader = False
                FillCombo(cmbID_chuyen_nganh2, clsLop.Chuyen_nganh_dao_tao(cmbID_he2.SelectedValue, cmbID_khoa2.SelectedValue, 0).DefaultView, "ID_chuyen_nganh", "Ten_chuyen_nganh")

                Dim dv1 As DataView = clsLop.Khoa_hoc1(cmbID_he2.SelectedValue, cmbID_khoa2.SelectedValue).DefaultView
                dv1.Sort = "Khoa_hoc desc"
                dv1.RowFilter = IIf(cmbID_he2.Text = "", "1=1 ", "ID_he=" & cmbID_he2.SelectedValue)
                FillCombo(cmbKhoa_hoc2, dv1.Table)
                Loader = True

                Dim dv2 As DataView = grdViewCTDT2.DataSource
                dv2.RowFilter = "1=1"
                If cmbID_he2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_he=" & cmbID_he2.SelectedValue.ToString
                End If
                If cmbID_khoa2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_khoa=" & cmbID_khoa2.SelectedValue.ToString
                End If
                If cmbKhoa_hoc2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND Khoa_hoc=" & cmbKhoa_hoc2.SelectedValue.ToString
                End If
                If cmbID_chuyen_nganh2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh2.SelectedValue.ToString
                End If
            End If
        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Reapplies grid 2's four-part filter when its cohort changes.
    ''' </summary>
    Private Sub cmbKhoa_hoc2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKhoa_hoc2.SelectedIndexChanged
        Try
            If Loader Then
                Loader = False
                Dim IDkhoa_hoc As Integer = 0
                If Not cmbKhoa_hoc2.Text = "" Then
                    IDkhoa_hoc = cmbKhoa_hoc2.Text
                End If

                Loader = True

                Dim dv2 As DataView = grdViewCTDT2.DataSource
                dv2.RowFilter = "1=1"
                If cmbID_he2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_he=" & cmbID_he2.SelectedValue.ToString
                End If
                If cmbID_khoa2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_khoa=" & cmbID_khoa2.SelectedValue.ToString
                End If
                If cmbKhoa_hoc2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND Khoa_hoc=" & cmbKhoa_hoc2.SelectedValue.ToString
                End If
                If cmbID_chuyen_nganh2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh2.SelectedValue.ToString
                End If
            End If
        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Like the first-side specialisation handler, but it filters grid 2 only and leaves
    ''' gID_chuyen_nganh unchanged.
    ''' </summary>
    Private Sub cmbID_chuyen_nganh2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbID_chuyen_nganh2.SelectedIndexChanged
        Try
            If Loader And cmbID_chuyen_nganh2.SelectedIndex >= 0 Then
                Dim dv2 As DataView = grdViewCTDT2.DataSource
                dv2.RowFilter = "1=1"
                If cmbID_he2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_he=" & cmbID_he2.SelectedValue.ToString
                End If
                If cmbID_khoa2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_khoa=" & cmbID_khoa2.SelectedValue.ToString
                End If
                If cmbKhoa_hoc2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND Khoa_hoc=" & cmbKhoa_hoc2.SelectedValue.ToString
                End If
                If cmbID_chuyen_nganh2.SelectedValue > 0 Then
                    dv2.RowFilter &= " AND ID_chuyen_nganh=" & cmbID_chuyen_nganh2.SelectedValue.ToString
                End If
            End If

        Catch ex As Exception
            Loader = True
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the comparison. It loads programme 2's details and marks, in a new Trung_nganh_1
    ''' column, each row whose ID_mon matches a row of mdtCTDTChiTiet1 (compared as strings). It
    ''' deletes the marked rows and binds the rest. Example: programme 1 has ID_mon 10 and 11,
    ''' programme 2 has 10, 12 and 13. Row 10 is marked and removed, the grid shows 12 and 13, and
    ''' the label reads "Tổng số HP:2".
    ''' </summary>
    Private Sub grdViewCTDT2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewCTDT2.Click
        Try
            If Loader Then
                Dim dv As DataView = grdViewCTDT2.DataSource

                If Not grdViewCTDT2.CurrentRow Is Nothing Then
                    mID_dt2 = dv.Item(grdViewCTDT2.CurrentRow.Index).Item("ID_dt")
                    mID_he2 = dv.Item(grdViewCTDT2.CurrentRow.Index).Item("ID_he")
                Else
                    mID_dt2 = 0
                    mID_he2 = 0
                End If

                clsCTDT = New BLL.Business.ChuongTrinhDaoTao_BLL
                clsCTDT.Load_CTDTChiTiet(mID_dt2)
                mdtCTDTChiTiet2 = clsCTDT.DanhSachChuongTrinhDaoTaoChiTiet(mID_dt2)
                mdtCTDTChiTiet2.Columns.Add("Trung_nganh_1", GetType(String))

                ' A nested scan whose cost grows with rows1 × rows2. Exit For stops at the first
                ' match, so if an ID_mon repeats in programme 2, a given row of programme 1 marks
                ' only its first copy.
                For i As Integer = mdtCTDTChiTiet1.Rows.Count - 1 To 0 Step -1
                    For j As Integer = 0 To mdtCTDTChiTiet2.Rows.Count - 1
                        If mdtCTDTChiTiet2.Rows(j)("ID_mon").ToString = mdtCTDTChiTiet1.Rows(i)("ID_mon").ToString Then
                            mdtCTDTChiTiet2.Rows(j)("Trung_nganh_1") = "1"
                            Exit For
                        End If
                    Next
                Next
                ' After this AcceptChanges every row is Unchanged, so Delete below only marks rows
                ' as Deleted and indexes stay stable during the loop; the second AcceptChanges
                ' removes them from the table.
                mdtCTDTChiTiet2.AcceptChanges()
                For i As Integer = mdtCTDTChiTiet2.Rows.Count - 1 To 0 Step -1
                    If mdtCTDTChiTiet2.Rows(i)("Trung_nganh_1").ToString = "1" Then
                        mdtCTDTChiTiet2.Rows(i).Delete()
                    End If
                Next
                mdtCTDTChiTiet2.AcceptChanges()
                ' The course grid is bound only here, so the text and combo filters and the Excel
                ' export all work on this difference set.
                grdViewCTDTChiTiet.DataSource = mdtCTDTChiTiet2.DefaultView
                ' Clearing these combos resets the knowledge-block and semester conditions on the
                ' newly bound view.
                cmbKien_thuc.SelectedIndex = -1
                cmbKy_thu.SelectedIndex = -1
                If Not grdViewCTDT2.CurrentRow Is Nothing And flg = False Then
                    mIdx2 = grdViewCTDT2.CurrentRow.Index
                End If
                ' Set last to the full row count of the difference set, overwriting any filtered
                ' count the filter handler wrote when the combos were cleared.
                lblTong_so.Text = "Tổng số HP:" & mdtCTDTChiTiet2.Rows.Count
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class
#End Region

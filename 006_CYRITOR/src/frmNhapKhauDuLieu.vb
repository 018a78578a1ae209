Imports GarviLin.Entity.Entity
Imports GarviLin.BLL.Business
Imports System.Data.OleDb
Imports System.Data.Odbc
Partial Public Class frmNhapKhauDuLieu
    Inherits System.Windows.Forms.Form

    Friend WithEvents ErrPro As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmbLoaiDuLieu As System.Windows.Forms.ComboBox
    Friend WithEvents grdView As System.Windows.Forms.DataGridView
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblBang_tinh As System.Windows.Forms.Label
    Friend WithEvents cmbChonSheet As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Source table read from the chosen sheet. Import_HoSoChinh does nothing while it is Nothing,
    ''' and it skips the table's first row.
    ''' </summary>
    Dim dtSrc As DataTable
    ''' <summary>
    ''' Rejected rows from the last import: a schema copy of dtSrc plus a Ly_do reason column. It is
    ''' rebuilt on each Import_HoSoChinh run and bound to grdView afterwards.
    ''' </summary>
    Dim dtNotImport As DataTable
#Region "Check input data"
    ''' <summary>
    ''' Returns False when no data type is selected in cmbLoaiDuLieu. In that case it marks the
    ''' combo through SetErrPro, beeps, shows a message and moves focus. ctrFocus is set only when
    ''' still Nothing, so with several checks the first failing control would get the focus.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctrFocus As Control = Nothing
        If ErrPro IsNot Nothing Then
            ErrPro.Dispose()
        End If
        If cmbLoaiDuLieu.SelectedIndex < 0 Then
            SetErrPro(cmbLoaiDuLieu, ErrPro, "Bạn hãy chọn phòng ban !", Windows.Forms.ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbLoaiDuLieu
        End If
        ' Any check that failed leaves ctrFocus set, so one shared message covers every marked
        ' control.
        If ctrFocus IsNot Nothing Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ctrFocus.Focus()
            Return False
        End If
        Return True
    End Function
#End Region

#Region "Tìm ID từ danh mục nhanh"
    ''' <summary>
    ''' Turns a text cell from the import sheet into the ID of a row in the catalog table TableName.
    ''' It loads the whole table and tries a name-like column (exact match, then contains). A
    ''' code-like column, when one matches, overrides that result. For five tables it creates the
    ''' missing row and reads back its new ID. An empty Value or no match returns 0.
    ''' </summary>
    Private Function Tim_Id_danh_muc(ByVal TableName As String, ByVal Value As String) As Integer
        Try
            Dim oBo As New GarviLin.BLL.Business.DanhMuc_BLL
            Dim dtb As DataTable
            dtb = oBo.DanhMuc_Load(TableName)
            ' The database gives the column names in lower case; the checks below look for a name
            ' that starts with a capitalised word (Ten_..., Gioi_tinh, not ID_gioi_tinh).
            For Each col As DataColumn In dtb.Columns : col.ColumnName = col.ColumnName.Substring(0, 1).ToUpper & col.ColumnName.Substring(1) : Next
            ' lngId stays 0 unless one of the filters below finds a row. Callers treat 0 as "not
            ' found".
            Dim lngId As Integer = 0
            If Value <> "" Then
                Dim strName_ID As String = ""
                ' The first column whose name contains any listed word wins, so the table's column
                ' order decides which column is searched. Contains is case-sensitive, which is why
                ' the capitalising step above matters.
                For i As Integer = 0 To dtb.Columns.Count - 1
                    If dtb.Columns(i).ColumnName.Contains("Ten_") Or dtb.Columns(i).ColumnName.Contains("Gioi_tinh") Or dtb.Columns(i).ColumnName.Contains("Quan_he") Or dtb.Columns(i).ColumnName.Contains("Hinh_thuc_tuyen_dung") Or dtb.Columns(i).ColumnName.Contains("Ton_giao") Or dtb.Columns(i).ColumnName.Contains("Thanh_phan_gia_dinh") Or dtb.Columns(i).ColumnName.Contains("Thanh_phan_ban_than") Or dtb.Columns(i).ColumnName.Contains("Tinh_trang_hon_nhan") Or dtb.Columns(i).ColumnName.Contains("Trang_thai_lam_viec") Or dtb.Columns(i).ColumnName.Contains("Hinh_thuc_bo_nhiem") Or dtb.Columns(i).ColumnName.Contains("Trinh_do_dao_tao") Or dtb.Columns(i).ColumnName.Contains("Loai_boi_duong") Or dtb.Columns(i).ColumnName.Contains("Loai_hop_dong") Or dtb.Columns(i).ColumnName.Contains("Hinh_thuc_khen_thuong") Or dtb.Columns(i).ColumnName.Contains("Hinh_thuc_ky_luat") Or dtb.Columns(i).ColumnName.Contains("Chuc_vu") Or dtb.Columns(i).ColumnName.Contains("Chuc_danh") Or dtb.Columns(i).ColumnName.Contains("Ket_qua_danh_gia") Then
                        strName_ID = dtb.Columns(i).ColumnName
                        Exit For
                    End If
                Next
                If strName_ID <> "" Then
                    ' For the gender column only, the source values "0" and "1" are replaced by
                    ' the two text values held in that catalog before filtering. Any other value
                    ' is searched as given.
                    If strName_ID.ToUpper = "GIOI_TINH" Then
                        If Value.ToString = "0" Then
                            Value = "Nam"
                        ElseIf Value.ToString = "1" Then
                            Value = "Nữ"
                        End If
                    End If
                    ' Single quotes are doubled so the value fits inside the DataView filter
                    ' literal. An exact match is tried first; only when it finds nothing does a
                    ' LIKE '%value%' contains-match run. For example, a trimmed value matching no
                    ' name exactly still selects the first row whose name contains it.
                    dtb.DefaultView.RowFilter = "1=1 and " & strName_ID & " = '" & Value.Trim.Replace("'", "''") & "'"
                    If dtb.DefaultView.Count = 0 Then dtb.DefaultView.RowFilter = "1=1 and " & strName_ID & " like '%" & Value.Trim.Replace("'", "''") & "%'"
                    ' The ID is read from column 0 of the first matching row, so this relies on
                    ' each catalog having its ID as the first column.
                    If dtb.DefaultView.Count > 0 Then lngId = dtb.DefaultView(0)(0)
                End If
            End If
            ' The code lookup runs after the name lookup and replaces its ID whenever a row
            ' matches, so a value equal to a code wins over a name match. Here the value is
            ' compared untrimmed and there is no LIKE fallback.
            If Value <> "" Then
                Dim strMaID As String = ""
                For i As Integer = 0 To dtb.Columns.Count - 1
                    If dtb.Columns(i).ColumnName.Contains("Ma_") Or dtb.Columns(i).ColumnName.Contains("Ky_hieu") Then
                        strMaID = dtb.Columns(i).ColumnName
                        Exit For
                    End If
                Next
                If strMaID <> "" Then
                    dtb.DefaultView.RowFilter = "1=1 and " & strMaID & " = '" & Value.Replace("'", "''") & "'"
                    If dtb.DefaultView.Count > 0 Then lngId = dtb.DefaultView(0)(0)
                End If
            End If
            ' Only when nothing matched, the value is non-empty and the table is hrTrinhDoDaoTao,
            ' a new row is inserted with this text and order 0. The table is then reloaded and
            ' filtered by the same text to read ID_trinh_do_dao_tao. TableName is compared
            ' upper-cased, so its casing does not matter.
            If lngId <= 0 And TableName.ToUpper = "HRTRINHDODAOTAO" And Value <> "" Then
                Dim strSql As String = "Insert into hrTrinhDoDaoTao(Trinh_do_dao_tao,Thu_tu_trinh_do_dao_tao) Values(N'" & Value.Replace("'", "''") & "',0)"
                oBo.Execute(strSql)
                Dim strQuery As String = "select * from hrTrinhDoDaoTao"
                Dim dtb1 As DataTable
                dtb1 = oBo.DanhMuc_Load(TableName)
                If dtb1.Rows.Count > 0 Then
                    dtb1.DefaultView.RowFilter = "Trinh_do_dao_tao='" & Value.Replace("'", "''") & "'"
                    If dtb1.DefaultView.Count > 0 Then lngId = dtb1.DefaultView(0)("ID_trinh_do_dao_tao")
                End If
            End If
            ' Position catalog: the value is stored as both code and name, with allowance
            ' coefficient 1. The new ID is read back by exact name.
            If lngId <= 0 And TableName.ToUpper = "HRCHUCVU" And Value <> "" Then
                Dim strSql As String = "Insert into hrChucVu(Ma_chuc_vu,Ten_chuc_vu,He_so_phu_cap_chuc_vu) Values(N'" & Value.Replace("'", "''") & "',N'" & Value.Replace("'", "''") & "',1)"
                oBo.Execute(strSql)
                Dim strQuery As String = "select * from hrChucVu"
                Dim dtb1 As DataTable
                dtb1 = oBo.DanhMuc_Load(TableName)
                If dtb1.Rows.Count > 0 Then
                    dtb1.DefaultView.RowFilter = "Ten_chuc_vu='" & Value.Replace("'", "''") & "'"
                    If dtb1.DefaultView.Count > 0 Then lngId = dtb1.DefaultView(0)("ID_chuc_vu")
                End If
            End If
            ' Pay-scale catalog: the value becomes both code and name, and the type, step-count
            ' and years columns are all set to 1. The ID is read back by name.
            If lngId <= 0 And TableName.ToUpper = "HRNGACHLUONG" And Value <> "" Then
                Dim strSql As String = "Insert into hrNgachLuong(Ma_ngach_luong,Ten_ngach_luong,ID_loai_ngach_luong,So_bac_luong,So_nam_nang_bac) Values(N'" & Value.Replace("'", "''") & "',N'" & Value.Replace("'", "''") & "',1,1,1)"
                oBo.Execute(strSql)
                Dim strQuery As String = "select * from hrNgachLuong"
                Dim dtb1 As DataTable
                dtb1 = oBo.DanhMuc_Load(TableName)
                If dtb1.Rows.Count > 0 Then
                    dtb1.DefaultView.RowFilter = "Ten_ngach_luong='" & Value.Replace("'", "''") & "'"
                    If dtb1.DefaultView.Count > 0 Then lngId = dtb1.DefaultView(0)("ID_ngach_luong")
                End If
            End If
            ' Training-type catalog: only the name column is inserted. The new row is then found
            ' by exact name.
            If lngId <= 0 And TableName.ToUpper = "HRLOAIBOIDUONG" And Value <> "" Then
                Dim strSql As String = "Insert into HRLOAIBOIDUONG(Loai_boi_duong) Values(N'" & Value.Replace("'", "''") & "')"
                oBo.Execute(strSql)
                Dim strQuery As String = "select * from HRLOAIBOIDUONG"
                Dim dtb1 As DataTable
                dtb1 = oBo.DanhMuc_Load(TableName)
                If dtb1.Rows.Count > 0 Then
                    dtb1.DefaultView.RowFilter = "Loai_boi_duong='" & Value.Replace("'", "''") & "'"
                    If dtb1.DefaultView.Count > 0 Then lngId = dtb1.DefaultView(0)("ID_loai_boi_duong")
                End If
            End If
            ' Diploma-type rows need a parent training type. lngLoai_boi_duong starts at 8 and is
            ' replaced by the ID of a HRLOAIBOIDUONG row whose name equals Value, if one exists.
            If lngId <= 0 And TableName.ToUpper = "HRLOAIVANBANG" And Value <> "" Then
                Dim lngLoai_boi_duong As Integer = 8
                Dim str As String = "Select * from HRLOAIBOIDUONG where Loai_boi_duong=N'" & Value.Replace("'", "''") & "'"
                Dim dtbcheck As DataTable = oBo.LoadDanhMuc(str)
                If dtbcheck.Rows.Count > 0 Then lngLoai_boi_duong = dtbcheck.Rows(0)("ID_loai_boi_duong")
                Dim strSql As String = "Insert into HRLOAIVANBANG(ID_loai_boi_duong,Thu_tu_loai_van_bang,Ten_loai_van_bang) Values(" & lngLoai_boi_duong & ",1,N'" & Value.Replace("'", "''") & "')"
                oBo.Execute(strSql)
                Dim strQuery As String = "select * from HRLOAIBOIDUONG"
                Dim dtb1 As DataTable
                ' The reload uses TableName (HRLOAIVANBANG), and the new row is found by
                ' Ten_loai_van_bang. Its ID is taken from column 0.
                dtb1 = oBo.DanhMuc_Load(TableName)
                If dtb1.Rows.Count > 0 Then
                    dtb1.DefaultView.RowFilter = "Ten_loai_van_bang='" & Value.Replace("'", "''") & "'"
                    If dtb1.DefaultView.Count > 0 Then lngId = dtb1.DefaultView(0)(0)
                End If
            End If

            Return lngId
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "Format list view"
    ''' <summary>
    ''' Resets the list view to one headerless, left-aligned detail column 340 pixels wide. Any
    ''' existing items and columns are cleared first.
    ''' </summary>
    Private Sub lsvFormat_table(ByVal lsv As ListView)
        lsv.Clear()
        lsv.View = View.Details
        lsv.HeaderStyle = ColumnHeaderStyle.None
        lsv.Columns.Add("Tên bảng", 340, HorizontalAlignment.Left)
    End Sub
#End Region

#Region "Get Font cho dữ liệu kết xuất"
    ''' <summary>
    ''' Offers four Vietnamese text encodings and selects the first one. Items are appended without
    ''' clearing, so each call adds four more entries.
    ''' </summary>
    Private Sub getFont(ByVal cmbName As ComboBox)
        cmbName.Items.Add("UniCode")
        cmbName.Items.Add("TCVN")
        cmbName.Items.Add("VNI")
        cmbName.Items.Add("VietRes")
        cmbName.SelectedIndex = 0
    End Sub
#End Region

#Region "Load Data"
    ''' <summary>
    ''' Runs strSQL on the ODBC connection and returns the filled DataSet. On any error it shows the
    ''' message with the SQL as the box title and returns Nothing, so callers must check for
    ''' Nothing.
    ''' </summary>
    Private Function LoadODBCData(ByVal strSQL As String, ByVal Cnn As OdbcConnection) As DataSet
        Try
            Dim DA As New OdbcDataAdapter(strSQL, Cnn)
            Dim ds As New DataSet
            DA.Fill(ds)
            Return ds
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, strSQL)
            Return Nothing
        End Try
    End Function
#End Region

#Region "Lấy ID_can_bo từ bảng hrHoSoChinh từ mã cán bộ"
    ''' <summary>
    ''' Looks up hrHoSoChinh by employee code and returns ID_can_bo of the first matching row, or 0
    ''' when none matches. When an exception is shown, the function ends without a Return, so the
    ''' Integer default 0 comes back.
    ''' </summary>
    Private Function getID_can_bo(ByVal Ma_can_bo As String) As Integer
        Try
            Dim intID_can_bo As Integer = 0
            Dim oBo As New GarviLin.BLL.Business.DanhMuc_BLL
            Dim dtb As DataTable = oBo.DanhMuc_Load_co_dieu_kien("hrHoSoChinh", "Ma_can_bo", Ma_can_bo)
            If dtb.Rows.Count > 0 Then intID_can_bo = dtb.Rows(0)("ID_can_bo")
            Return intID_can_bo
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Function
#End Region

#Region "Import data"
    ''' <summary>
    ''' Imports employee records from dtSrc. With Add=True it inserts new employees; with Add=False
    ''' it updates existing ones matched by Ma_can_bo. Each field is set only when its column exists
    ''' in the sheet, and the ID_ columns go through Tim_Id_danh_muc, which may add catalog rows.
    ''' Rejected rows collect in dtNotImport with a reason and are shown in grdView.
    ''' </summary>
    Private Sub Import_HoSoChinh(ByVal Add As Boolean)
        Try
            If dtSrc Is Nothing Then
                Exit Sub
            End If
            Dim oBo As New HoSoChinh_BLL
            ' Clone copies only the schema. Ly_do is appended last, so assigning a source row's
            ' ItemArray fills every column but Ly_do, which is then set separately.
            dtNotImport = dtSrc.Clone
            If Not dtNotImport.Columns.Contains("Ly_do") Then dtNotImport.Columns.Add("Ly_do")
            Dim i As Integer = 0
            For Each row As DataRow In dtSrc.Rows
                ' i counts every row, because it is incremented after this If. Only the row at
                ' index 0 is passed over.
                If Not i < 1 Then 'Bỏ hàng đầu tiên trong DataTable
                    'Thêm dữ liệu

                    Dim ojb As New HoSoChinh
                    If dtSrc.Columns.Contains("Ma_can_bo") Then ojb.Ma_can_bo = row("Ma_can_bo").ToString
                    If dtSrc.Columns.Contains("Bi_danh") Then ojb.Bi_danh = row("Bi_danh").ToString
                    If dtSrc.Columns.Contains("Chi_nhanh_ngan_hang") Then ojb.Chi_nhanh_ngan_hang = row("Chi_nhanh_ngan_hang").ToString
                    ' Boolean columns become True only for the trimmed, upper-cased texts "CÓ",
                    ' "1" or "TRUE". For example, " true " gives "TRUE" and sets the flag; any
                    ' other text leaves the property at its default.
                    If dtSrc.Columns.Contains("Co_so_BHXH_khong") Then If row("Co_so_BHXH_khong").ToString.Trim.ToUpper = "CÓ" Or row("Co_so_BHXH_khong").ToString.Trim.ToUpper = "1" Or row("Co_so_BHXH_khong").ToString.Trim.ToUpper = "TRUE" Then ojb.Co_so_BHXH_khong = True
                    If dtSrc.Columns.Contains("Dia_chi_noi_o") Then ojb.Dia_chi_noi_o = row("Dia_chi_noi_o").ToString
                    If dtSrc.Columns.Contains("Dia_chi_noi_sinh") Then ojb.Dia_chi_noi_sinh = row("Dia_chi_noi_sinh").ToString
                    If dtSrc.Columns.Contains("Dia_chi_que_quan") Then ojb.Dia_chi_que_quan = row("Dia_chi_que_quan").ToString
                    If dtSrc.Columns.Contains("Dia_chi_thuong_tru") Then ojb.Dia_chi_thuong_tru = row("Dia_chi_thuong_tru").ToString
                    If dtSrc.Columns.Contains("Dien_thoai_co_quan") Then ojb.Dien_thoai_co_quan = row("Dien_thoai_co_quan").ToString
                    If dtSrc.Columns.Contains("Dien_thoai_di_dong") Then ojb.Dien_thoai_di_dong = row("Dien_thoai_di_dong").ToString
                    If dtSrc.Columns.Contains("Dien_thoai_nha_rieng") Then ojb.Dien_thoai_nha_rieng = row("Dien_thoai_nha_rieng").ToString
                    If dtSrc.Columns.Contains("Don_vi_quan_ly_tcn") Then ojb.Don_vi_quan_ly_tcn = row("Don_vi_quan_ly_tcn").ToString
                    If dtSrc.Columns.Contains("Email") Then ojb.Email = row("Email").ToString
                    If dtSrc.Columns.Contains("Ghi_chu_BHXH") Then ojb.Ghi_chu_BHXH = row("Ghi_chu_BHXH").ToString
                    If dtSrc.Columns.Contains("Ho_ten") Then ojb.Ho_ten = row("Ho_ten").ToString
                    ' The sheet holds catalog names or codes in these ID_ columns. Each is
                    ' converted to an ID, and an unmatched or empty cell gives 0.
                    If dtSrc.Columns.Contains("ID_dan_toc") Then ojb.ID_dan_toc = Tim_Id_danh_muc("hrDanToc", row("ID_dan_toc").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_gioi_tinh") Then ojb.ID_gioi_tinh = Tim_Id_danh_muc("hrGioiTinh", row("ID_gioi_tinh").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_huyen_noi_o") Then ojb.ID_huyen_noi_o = Tim_Id_danh_muc("hrHuyen", row("ID_huyen_noi_o").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_huyen_noi_sinh") Then ojb.ID_huyen_noi_sinh = Tim_Id_danh_muc("hrHuyen", row("ID_huyen_noi_sinh").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_huyen_que_quan") Then ojb.ID_huyen_que_quan = Tim_Id_danh_muc("hrHuyen", row("ID_huyen_que_quan").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_huyen_thuong_tru") Then ojb.ID_huyen_thuong_tru = Tim_Id_danh_muc("hrHuyen", row("ID_huyen_thuong_tru").ToString.Trim)

                    ' In update mode the current record is loaded by code so an empty department
                    ' cell can keep the stored department. In add mode objcanbo_old stays a fresh,
                    ' empty object.
                    Dim objcanbo_old As New GarviLin.Entity.Entity.HoSoChinh
                    If Add = False Then
                        Dim dtcanbo_old As DataTable = oBo.Load_HoSoChinh_TheoMa(row("Ma_can_bo").ToString)
                        If dtcanbo_old.Rows.Count > 0 Then
                            objcanbo_old = Converting(dtcanbo_old.Rows(0))
                        End If
                    End If
                    If dtSrc.Columns.Contains("ID_phong_ban") Then
                        ' IIf evaluates both branches, so Tim_Id_danh_muc runs even for an empty
                        ' cell (returning 0). The result still comes from the first branch: an
                        ' empty cell yields the stored ID_phong_ban, and any other text yields the
                        ' resolved ID.
                        Dim ID_phong_ban As Integer = IIf(row("ID_phong_ban").ToString = "", objcanbo_old.ID_phong_ban, Tim_Id_danh_muc("hrPhongBan", row("ID_phong_ban").ToString.Trim))
                        ojb.ID_phong_ban = ID_phong_ban
                    End If
                    If dtSrc.Columns.Contains("ID_quoc_tich") Then ojb.ID_quoc_tich = Tim_Id_danh_muc("hrQuocGia", row("ID_quoc_tich").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_thanh_phan_ban_than") Then ojb.ID_thanh_phan_ban_than = Tim_Id_danh_muc("hrThanhPhanBanThan", row("ID_thanh_phan_ban_than").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_thanh_phan_gia_dinh") Then ojb.ID_thanh_phan_gia_dinh = Tim_Id_danh_muc("hrThanhPhanGiaDinh", row("ID_thanh_phan_gia_dinh").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_tinh_noi_o") Then ojb.ID_tinh_noi_o = Tim_Id_danh_muc("hrTinh", row("ID_tinh_noi_o").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_tinh_noi_sinh") Then ojb.ID_tinh_noi_sinh = Tim_Id_danh_muc("hrTinh", row("ID_tinh_noi_sinh").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_tinh_que_quan") Then ojb.ID_tinh_que_quan = Tim_Id_danh_muc("hrTinh", row("ID_tinh_que_quan").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_tinh_thuong_tru") Then ojb.ID_tinh_thuong_tru = Tim_Id_danh_muc("hrTinh", row("ID_tinh_thuong_tru").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_tinh_trang_hon_nhan") Then ojb.ID_tinh_trang_hon_nhan = Tim_Id_danh_muc("hrTinhTrangHonNhan", row("ID_tinh_trang_hon_nhan").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_ton_giao") Then ojb.ID_ton_giao = Tim_Id_danh_muc("hrTonGiao", row("ID_ton_giao").ToString)
                    If dtSrc.Columns.Contains("ID_trang_thai_lam_viec") Then ojb.ID_trang_thai_lam_viec = Tim_Id_danh_muc("hrTrangThaiLamViec", row("ID_trang_thai_lam_viec").ToString.Trim)
                    ' A missing or unresolved working status is stored as 1, so every imported
                    ' record carries a non-zero status.
                    If ojb.ID_trang_thai_lam_viec = 0 Or ojb.ID_trang_thai_lam_viec = 0 Then ojb.ID_trang_thai_lam_viec = 1
                    If dtSrc.Columns.Contains("Ma_so_tcn") Then ojb.Ma_so_tcn = row("Ma_so_tcn").ToString
                    ' A date is set only when IsDate accepts the cell and its text is non-empty.
                    ' Otherwise the property keeps its default.
                    If dtSrc.Columns.Contains("Ngay_cap_CMND") Then If IsDate(row("Ngay_cap_CMND")) Then If row("Ngay_cap_CMND").ToString <> "" Then ojb.Ngay_cap_CMND = CType(row("Ngay_cap_CMND"), Date)
                    If dtSrc.Columns.Contains("Ngay_cap_so_BHXH") Then If IsDate(row("Ngay_cap_so_BHXH")) Then If row("Ngay_cap_so_BHXH").ToString <> "" Then ojb.Ngay_cap_so_BHXH = CType(row("Ngay_cap_so_BHXH"), Date)
                    If dtSrc.Columns.Contains("Ngay_cap_tcn") Then If IsDate(row("Ngay_cap_tcn")) Then If row("Ngay_cap_tcn").ToString <> "" Then ojb.Ngay_cap_tcn = CType(row("Ngay_cap_tcn"), Date)
                    If dtSrc.Columns.Contains("Ngay_sinh") Then If IsDate(row("Ngay_sinh")) Then If row("Ngay_sinh").ToString <> "" Then ojb.Ngay_sinh = CType(row("Ngay_sinh"), Date)
                    If dtSrc.Columns.Contains("Ngay_tham_gia_BHXH") Then If IsDate(row("Ngay_tham_gia_BHXH")) Then If row("Ngay_tham_gia_BHXH").ToString <> "" Then ojb.Ngay_tham_gia_BHXH = CType(row("Ngay_tham_gia_BHXH"), Date)
                    If dtSrc.Columns.Contains("Noi_cap_CMND") Then ojb.Noi_cap_CMND = row("Noi_cap_CMND").ToString
                    If dtSrc.Columns.Contains("Noi_cap_so_BHXH") Then ojb.Noi_cap_so_BHXH = row("Noi_cap_so_BHXH").ToString
                    If dtSrc.Columns.Contains("So_CMND") Then ojb.So_CMND = row("So_CMND").ToString
                    If dtSrc.Columns.Contains("So_so_BHXH") Then ojb.So_so_BHXH = row("So_so_BHXH").ToString
                    If dtSrc.Columns.Contains("So_tai_khoan_ngan_hang") Then ojb.So_tai_khoan_ngan_hang = row("So_tai_khoan_ngan_hang").ToString
                    If dtSrc.Columns.Contains("Ten_goi_khac") Then ojb.Ten_goi_khac = row("Ten_goi_khac").ToString
                    If dtSrc.Columns.Contains("Ten_ngan_hang") Then ojb.Ten_ngan_hang = row("Ten_ngan_hang").ToString
                    If dtSrc.Columns.Contains("Tham_gia_BHXH") Then If row("Tham_gia_BHXH").ToString.Trim.ToUpper = "CÓ" Or row("Tham_gia_BHXH").ToString.Trim.ToUpper = "1" Or row("Tham_gia_BHXH").ToString.Trim.ToUpper = "TRUE" Then ojb.Tham_gia_BHXH = True
                    ' Insert mode needs a code not yet in the system and a non-empty name. A row
                    ' failing either test is copied to dtNotImport and not inserted.
                    If Add Then
                        If oBo.Import_CheckExist_MaCanBo(ojb.Ma_can_bo) = False And ojb.Ho_ten <> "" Then
                            oBo.Insert_HoSoChinh(ojb)
                        Else
                            Dim drow As DataRow = dtNotImport.NewRow
                            drow.ItemArray = row.ItemArray
                            drow("Ly_do") = "Trùng mã cán bộ"
                            dtNotImport.Rows.Add(drow)
                        End If
                    Else
                        ' Update mode needs both code and name. The source column collection is
                        ' passed along with the object to Update_HoSoChinh_TheoMa.
                        If ojb.Ma_can_bo <> "" And ojb.Ho_ten <> "" Then
                            oBo.Update_HoSoChinh_TheoMa(ojb, dtSrc.Columns)
                        Else
                            Dim drow As DataRow = dtNotImport.NewRow
                            drow.ItemArray = row.ItemArray
                            drow("Ly_do") = "Không có mã cán bộ, hoặc không có họ tên"
                            dtNotImport.Rows.Add(drow)
                        End If
                    End If
                End If
                i += 1
            Next
            ' The rejected-rows grid is read-only. It lists only rows that were not written, while
            ' successful rows leave no trace here.
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False
            grdView.DataSource = dtNotImport.DefaultView
            If Add Then
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            ' An exception from any row ends the loop at that row and skips the grid binding
            ' above. Rows handled before it have already been passed to the business layer.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)

        End Try
    End Sub
#End Region


End Class

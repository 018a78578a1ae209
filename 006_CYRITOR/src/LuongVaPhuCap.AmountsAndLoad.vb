' Partial class of a user control that works out salary and allowance amounts from coefficients
' and percentages, turns allowance-history rows into entities, loads one employee's current
' salary, allowances and histories into the form, and copies the selected grid row back into the
' edit controls. Load_ThongLuongPhuCapHienTai fills the salary controls and binds three grids to
' DataViews. Binding raises the grids' DataSourceChanged handlers, which fill the edit fields from
' the current row. The amount routines read the form's text boxes and write a "###,###" result
' back, so the figure has no decimals and zero shows as empty text.
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Classic
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class LuongVaPhuCap
    Inherits System.Windows.Forms.UserControl

#Region "Methods"
    ''' <summary>
    ''' Builds a PhuCapQuaTrinh entity from one row. The row must carry every column named here, or
    ''' the lookup throws. A column whose text form is empty (DBNull) is skipped, so that property
    ''' keeps the entity's default. Values are parsed from their string form, so the parse follows
    ''' the current culture. Errors are rethrown to the caller.
    ''' </summary>
    Private Function Converting_PhuCapQuaTrinh(ByVal drPhuCapQuaTrinh As DataRow) As Entity.PhuCapQuaTrinh
        Try
            Dim resultPhuCapQuaTrinh As New Entity.PhuCapQuaTrinh()
            If (drPhuCapQuaTrinh("ID_phu_cap_qua_trinh").ToString <> "") Then resultPhuCapQuaTrinh.ID_phu_cap_qua_trinh = CType(drPhuCapQuaTrinh("ID_phu_cap_qua_trinh").ToString, Integer)
            ' Dates keep only their day part, so any time of day stored in the row is dropped.
            If (drPhuCapQuaTrinh("Tu_ngay_phu_cap_qua_trinh").ToString <> "") Then resultPhuCapQuaTrinh.Tu_ngay_phu_cap_qua_trinh = CType(drPhuCapQuaTrinh("Tu_ngay_phu_cap_qua_trinh").ToString, DateTime).Date
            If (drPhuCapQuaTrinh("Den_ngay_phu_cap_qua_trinh").ToString <> "") Then resultPhuCapQuaTrinh.Den_ngay_phu_cap_qua_trinh = CType(drPhuCapQuaTrinh("Den_ngay_phu_cap_qua_trinh").ToString, DateTime).Date
            If (drPhuCapQuaTrinh("ID_loai_phu_cap").ToString <> "") Then resultPhuCapQuaTrinh.ID_loai_phu_cap = CType(drPhuCapQuaTrinh("ID_loai_phu_cap").ToString, Integer)
            If (drPhuCapQuaTrinh("He_so_phu_cap_qua_trinh").ToString <> "") Then resultPhuCapQuaTrinh.He_so_phu_cap_qua_trinh = CType(drPhuCapQuaTrinh("He_so_phu_cap_qua_trinh").ToString, Double)
            If (drPhuCapQuaTrinh("Phan_tram_huong_phu_cap_qua_trinh").ToString <> "") Then resultPhuCapQuaTrinh.Phan_tram_huong_phu_cap_qua_trinh = CType(drPhuCapQuaTrinh("Phan_tram_huong_phu_cap_qua_trinh").ToString, Integer)
            If (drPhuCapQuaTrinh("Thanh_tien_phu_cap_qua_trinh").ToString <> "") Then resultPhuCapQuaTrinh.Thanh_tien_phu_cap_qua_trinh = CType(drPhuCapQuaTrinh("Thanh_tien_phu_cap_qua_trinh").ToString, Double)

            ' The user names are copied without a check, so DBNull becomes an empty string.
            resultPhuCapQuaTrinh.CreateUserName = drPhuCapQuaTrinh("CreateUserName").ToString
            resultPhuCapQuaTrinh.ModifyUserName = drPhuCapQuaTrinh("ModifyUserName").ToString
            If (drPhuCapQuaTrinh("CreateDate").ToString <> "") Then resultPhuCapQuaTrinh.CreateDate = CType(drPhuCapQuaTrinh("CreateDate").ToString, DateTime).Date
            If (drPhuCapQuaTrinh("ModifyDate").ToString <> "") Then resultPhuCapQuaTrinh.ModifyDate = CType(drPhuCapQuaTrinh("ModifyDate").ToString, DateTime).Date
            Return resultPhuCapQuaTrinh
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function
    ''' <summary>
    ''' Works out the current allowance amount as base salary × coefficient × percent / 100. The
    ''' base salary is the first catalog row marked Active=1, or 0 if there is none. For example, a
    ''' base of 1,490,000, a coefficient of 0.3 and 100 percent give "447,000".
    ''' </summary>
    Private Sub ThanhTien_PhuCap_HienTai()
        Try
            Dim obj As New DanhMuc_BLL
            Dim dt As DataTable = obj.DanhMuc_Load("hrLuongCoBan")
            Dim LuongCoBan As Double = 0
            dt.DefaultView.RowFilter = "Active=1"
            If dt.DefaultView.Count > 0 Then
                LuongCoBan = CDbl(dt.DefaultView(0)("Luong_co_ban"))
            End If

            Dim SoTienLuong As Double = 0
            If txtTien_luong.Text <> "" Then
                SoTienLuong = CDbl(txtTien_luong.Text)
            End If

            ' Each side uses AndAlso, so CDbl runs only after IsNumeric passes. If either value is
            ' missing, non-numeric or not above zero, txtTien_phu_cap is left as it was.
            If ((txtHe_so_phu_cap.Text.Trim <> "") AndAlso IsNumeric(txtHe_so_phu_cap.Text.Trim) AndAlso (CDbl(txtHe_so_phu_cap.Text.Trim) > 0)) And _
                ((txtPhan_tram_huong_phu_cap.Text.Trim <> "") AndAlso IsNumeric(txtPhan_tram_huong_phu_cap.Text.Trim) AndAlso (CDbl(txtPhan_tram_huong_phu_cap.Text.Trim) > 0)) Then
                txtTien_phu_cap.Text = Format(LuongCoBan * CDbl(txtHe_so_phu_cap.Text) * CDbl(txtPhan_tram_huong_phu_cap.Text) / 100, "###,###")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub


    ''' <summary>
    ''' Works out the current salary as ((base × coefficient + difference) × percent) / 100, with
    ''' the base taken from the active catalog row. For example, a base of 1,490,000, a coefficient
    ''' of 2.34, no difference and 100 percent give "3,486,600".
    ''' </summary>
    Private Sub ThanhTien_Luong_HienTai()
        Try
            Dim obj As New DanhMuc_BLL
            Dim dt As DataTable = obj.DanhMuc_Load("hrLuongCoBan")
            Dim LuongCoBan As Double = 0
            dt.DefaultView.RowFilter = "Active=1"
            If dt.DefaultView.Count > 0 Then
                LuongCoBan = CDbl(dt.DefaultView(0)("Luong_co_ban"))
            End If

            ' The test is only "not zero", so negative coefficients or percentages pass and give a
            ' negative amount.
            If ((txtHe_so_luong.Text.Trim <> "") AndAlso IsNumeric(txtHe_so_luong.Text.Trim) AndAlso (CDbl(txtHe_so_luong.Text.Trim) <> 0)) And _
                ((txtPhan_tram_huong_luong.Text.Trim <> "") AndAlso IsNumeric(txtPhan_tram_huong_luong.Text.Trim) AndAlso (CDbl(txtPhan_tram_huong_luong.Text.Trim) <> 0)) Then
                ' The difference text is added as it stands, not multiplied by the base salary,
                ' and an empty box counts as 0. IIf evaluates both branches and the sum relies on
                ' implicit string conversion. A non-numeric difference therefore throws, and the
                ' error is shown by the Catch below.
                txtTien_luong.Text = Format(((LuongCoBan * CDbl(txtHe_so_luong.Text) + IIf(txtHe_so_chenh_lech_luong.Text.Trim.ToString = "", 0, txtHe_so_chenh_lech_luong.Text.Trim)) * txtPhan_tram_huong_luong.Text) / 100, "###,###")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Works out the amount for an allowance-history entry. The base salary is taken from the first
    ''' catalog row whose period covers the whole From–To range set in the two pickers.
    ''' </summary>
    Private Sub ThanhTien_PhuCap_QuaTrinh()
        Try
            Dim obj As New DanhMuc_BLL
            Dim dt As DataTable = obj.DanhMuc_Load("hrLuongCoBan")
            Dim LuongCoBan As Double = 0
            ' The filter is built from the pickers' values turned into text, so a match depends on
            ' that text form being read correctly by the filter expression. If no row matches, the
            ' base stays 0 and the amount shows as empty.
            dt.DefaultView.RowFilter = "Tu_ngay<='" & dtpTu_ngay_phu_cap_qua_trinh.Value & "' and Den_ngay>='" & dtpDen_ngay_phu_cap_qua_trinh.Value & "'"
            If dt.DefaultView.Count > 0 Then
                LuongCoBan = CDbl(dt.DefaultView(0)("Luong_co_ban"))
            End If

            ' Only numeric input is required here. Zero or negative values are accepted, unlike
            ' the current-allowance check.
            If ((txtHe_so_phu_cap_qua_trinh.Text.Trim <> "") AndAlso IsNumeric(txtHe_so_phu_cap_qua_trinh.Text.Trim)) And _
                ((txtPhan_tram_phu_cap_qua_trinh.Text.Trim <> "") AndAlso IsNumeric(txtPhan_tram_phu_cap_qua_trinh.Text.Trim)) Then
                txtThanh_tien_phu_cap_qua_trinh.Text = Format(LuongCoBan * CDbl(txtHe_so_phu_cap_qua_trinh.Text) * CDbl(txtPhan_tram_phu_cap_qua_trinh.Text) / 100, "###,###")
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the current salary from txtLuong_co_ban instead of the catalog, with no
    ''' difference coefficient. It writes to the same box as ThanhTien_Luong_HienTai. Any empty or
    ''' non-numeric input counts as 0, so a result is always written. For example, 1,490,000 × 2.34
    ''' × (100 / 100) gives "3,486,600".
    ''' </summary>
    Private Sub Tong_luong()
        Try
            Dim phuongan As Double = 0
            Dim hesoluong As Double = 0
            Dim luongcoban As Double = 0
            Dim thanhtien As Double = 0
            If txtPhan_tram_huong_luong.Text <> "" AndAlso IsNumeric(txtPhan_tram_huong_luong.Text.Trim) Then
                phuongan = CDbl(txtPhan_tram_huong_luong.Text)
            End If
            If txtHe_so_luong.Text.Trim <> "" AndAlso IsNumeric(txtHe_so_luong.Text.Trim) Then
                hesoluong = CDbl(txtHe_so_luong.Text)
            End If
            If txtLuong_co_ban.Text <> "" AndAlso IsNumeric(txtLuong_co_ban.Text.Trim) Then
                luongcoban = CDbl(txtLuong_co_ban.Text)
            End If
            thanhtien = luongcoban * hesoluong * (phuongan / 100)
            txtTien_luong.Text = Format(thanhtien, "###,###")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same calculation as Tong_luong, but it takes the salary-history coefficient and percentage
    ''' and writes to txtSo_tien_luong_qua_trinh. The base still comes from txtLuong_co_ban.
    ''' </summary>
    Private Sub Tong_luong_QuaTrinh()
        Try
            Dim phuongan As Double = 0
            Dim hesoluong As Double = 0
            Dim luongcoban As Double = 0
            Dim thanhtien As Double = 0
            If txtPhan_tram_huong_luong_qua_trinh.Text <> "" AndAlso IsNumeric(txtPhan_tram_huong_luong_qua_trinh.Text.Trim) Then
                phuongan = CDbl(txtPhan_tram_huong_luong_qua_trinh.Text.Trim)
            End If
            If txtHe_so_luong_qua_trinh.Text.Trim <> "" AndAlso IsNumeric(txtHe_so_luong_qua_trinh.Text.Trim) Then
                hesoluong = CDbl(txtHe_so_luong_qua_trinh.Text.Trim)
            End If
            If txtLuong_co_ban.Text <> "" AndAlso IsNumeric(txtLuong_co_ban.Text.Trim) Then
                luongcoban = CDbl(txtLuong_co_ban.Text)
            End If
            thanhtien = luongcoban * hesoluong * (phuongan / 100)
            txtSo_tien_luong_qua_trinh.Text = Format(thanhtien, "###,###")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Same calculation for an allowance-history entry, writing to the box that
    ''' ThanhTien_PhuCap_QuaTrinh also fills. Here the base comes from txtLuong_co_ban, not from the
    ''' date-matched catalog row.
    ''' </summary>
    Private Sub Tong_PhuCap_QuaTrinh()
        Try
            Dim phuongan As Double = 0
            Dim hesoluong As Double = 0
            Dim luongcoban As Double = 0
            Dim thanhtien As Double = 0
            If txtPhan_tram_phu_cap_qua_trinh.Text <> "" AndAlso IsNumeric(txtPhan_tram_phu_cap_qua_trinh.Text.Trim) Then
                phuongan = CDbl(txtPhan_tram_phu_cap_qua_trinh.Text.Trim)
            End If
            If txtHe_so_phu_cap_qua_trinh.Text.Trim <> "" AndAlso IsNumeric(txtHe_so_phu_cap_qua_trinh.Text.Trim) Then
                hesoluong = CDbl(txtHe_so_phu_cap_qua_trinh.Text.Trim)
            End If
            If txtLuong_co_ban.Text <> "" AndAlso IsNumeric(txtLuong_co_ban.Text.Trim) Then
                luongcoban = CDbl(txtLuong_co_ban.Text)
            End If
            thanhtien = luongcoban * hesoluong * (phuongan / 100)
            txtThanh_tien_phu_cap_qua_trinh.Text = Format(thanhtien, "###,###")
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Function"
    ''' <summary>
    ''' Entry point that shows one employee. The order of steps matters. Access rights are applied
    ''' first, then the grids are set up before they are bound, mID_can_bo is stored, and
    ''' Load_danh_muc runs before any combo box gets its SelectedValue. After that, the current
    ''' salary fields are filled, the three grids are bound and the document uploader is loaded.
    ''' </summary>
    Public Sub Load_ThongLuongPhuCapHienTai(ByVal ID_can_bo As Integer)
        Try
            'Phan quyen
            Call SetQuyenTruyCap(cmbSaveLuongPhuCapHienTai, Nothing, Nothing, Nothing)
            Call SetUpDataGridView(grdViewLuongQuaTrinh)
            Call SetUpDataGridView(grdViewPhuCap)
            Call SetUpDataGridView(grdViewPhuCapQuaTrinh)
            mID_can_bo = ID_can_bo
            Call Load_danh_muc()
            '-------------------------------
            Dim obj As New Luong_BLL
            Dim dt As DataTable = obj.Load_Luong(ID_can_bo)
            Dim Luong As New Entity.Luong
            ' If there is no salary row, a fresh entity is used, so the controls show its default
            ' values.
            If dt.Rows.Count > 0 Then
                Luong = Converting(dt.Rows(0))
            End If
            lblThong_tin_nhan_su.Text = gThong_tin_nhan_su
            cmbBac_luong.SelectedValue = Luong.Bac_luong
            ' Keeps the loaded grade in mBac_luong, separately from the combo box's selection.
            mBac_luong = Luong.Bac_luong
            txtHe_so_luong.Text = Luong.He_so_luong
            cmbNgach_luong.SelectedValue = Luong.ID_ngach_luong
            ' A Date equal to Nothing is the minimum date. In that case the picker is
            ' unticked.
            If Luong.Ngay_huong_luong <> Nothing Then
                dtpNgay_huong_luong.Value = Luong.Ngay_huong_luong
                dtpNgay_huong_luong.Checked = True
            Else
                dtpNgay_huong_luong.Checked = False
            End If
            If Luong.Ngay_xet_luong_lan_sau <> Nothing Then
                dtpNgay_xet_luong_lan_sau.Value = Luong.Ngay_xet_luong_lan_sau
                dtpNgay_xet_luong_lan_sau.Checked = True
            Else
                dtpNgay_xet_luong_lan_sau.Checked = False
            End If
            ' A zero percentage leaves the box holding whatever it showed before. The two fields
            ' below are cleared instead.
            If Luong.Phan_tram_huong_luong > 0 Then
                txtPhan_tram_huong_luong.Text = Luong.Phan_tram_huong_luong
            End If
            ' A zero amount formats as empty text.
            txtTien_luong.Text = Format(Luong.So_tien_luong, "###,###")
            txtGhi_chu_luong_hien_tai.Text = Luong.Ghi_chu_luong_hien_tai
            If Luong.Phan_tram_vuot_khung > 0 Then
                txtPhan_tram_vuot_khung.Text = Luong.Phan_tram_vuot_khung
            Else
                txtPhan_tram_vuot_khung.Text = ""
            End If
            chkPhuCapUuDai.Checked = Luong.Phu_cap_uu_dai
            If Luong.He_so_chenh_lech_luong > 0 Then
                txtHe_so_chenh_lech_luong.Text = Luong.He_so_chenh_lech_luong
            Else
                txtHe_so_chenh_lech_luong.Text = ""
            End If
            '-----------------------------------------------------------------------------
            Dim objPhuCap As New PhuCap_BLL
            Dim dtPhuCap As DataTable = objPhuCap.Load_PhuCap(ID_can_bo)
            Dim PhuCap As New Entity.PhuCap
            ' Binding raises DataSourceChanged, which runs grdViewPhuCap_CellClick and fills the
            ' allowance edit fields from the first row.
            grdViewPhuCap.DataSource = dtPhuCap.DefaultView
            '------------------------------------------------------------------------------
            Dim objLuongQuaTrinh As New LuongQuaTrinh_BLL
            Dim dvLuongQuaTrinh As DataView = objLuongQuaTrinh.Load_LuongQuaTrinh(ID_can_bo).DefaultView
            ' Sorting by start date puts the rows oldest first. The grid handlers index this same
            ' view by grid row position, so both must keep the same order.
            dvLuongQuaTrinh.Sort = "Tu_ngay_luong_qua_trinh"
            Dim LuongQuaTrinh As New Entity.LuongQuaTrinh
            grdViewLuongQuaTrinh.DataSource = dvLuongQuaTrinh
            '------------------------------------------------------------------------------
            Dim objPhuCapQuaTrinh As New PhuCapQuaTrinh_BLL
            Dim dvPhuCapQuaTrinh As DataView = objPhuCapQuaTrinh.Load_PhuCapQuaTrinh(ID_can_bo).DefaultView
            dvPhuCapQuaTrinh.Sort = "Tu_ngay_phu_cap_qua_trinh"

            Dim PhuCapQuaTrinh As New Entity.PhuCapQuaTrinh
            grdViewPhuCapQuaTrinh.DataSource = dvPhuCapQuaTrinh

            FileUploadDocument1.mUpLoad_Hoso = True
            FileUploadDocument1.mID_can_bo = mID_can_bo
            ' The upload control's flags and employee ID are set before it loads its files.
            FileUploadDocument1.Load_FileUpload_CanBo(mID_can_bo, gobjUser.UserName)
            ' Loader becomes True only if every step above succeeded. After an error it keeps its
            ' earlier value.
            Loader = True
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
            Exit Sub
        End Try
    End Sub
#End Region

#Region "Event"
    ''' <summary>
    ''' One handler serves click, current-cell change and data-source change. It copies the current
    ''' allowance row into the edit controls.
    ''' </summary>
    Private Sub grdViewPhuCap_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewPhuCap.CellClick, grdViewPhuCap.DataSourceChanged, grdViewPhuCap.CurrentCellChanged
        Try
            If grdViewPhuCap Is Nothing Then Exit Sub
            If grdViewPhuCap.CurrentRow Is Nothing Then Exit Sub
            Dim dv As DataView = Nothing
            dv = CType(grdViewPhuCap.DataSource, DataView)
            Dim index As Integer = 0
            ' The grid row index is used directly on the bound DataView, which only works while
            ' the grid shows the view's rows in the view's order.
            index = grdViewPhuCap.CurrentRow.Index
            If index < 0 Then Exit Sub
            cmbLoai_phu_cap.SelectedValue = dv.Item(index)("ID_Loai_phu_cap")
            ' Empty columns leave the text box unchanged, so values from the previously selected
            ' row can stay on screen.
            If Not dv.Item(index)("He_so_phu_cap").ToString = "" Then txtHe_so_phu_cap.Text = dv.Item(index)("He_so_phu_cap")
            If Not dv.Item(index)("Phan_tram_huong_phu_cap").ToString = "" Then txtPhan_tram_huong_phu_cap.Text = dv.Item(index)("Phan_tram_huong_phu_cap")
            If Not dv.Item(index)("So_tien_phu_cap").ToString = "" Then txtTien_phu_cap.Text = IIf(dv.Item(index)("So_tien_phu_cap").ToString = "", 0, Format(dv.Item(index)("So_tien_phu_cap"), "###,###"))
            ' A date is taken only if it is non-empty and not Nothing, that is, not the minimum
            ' date. Otherwise the picker is unticked.
            If Not dv.Item(index)("Ngay_huong_phu_cap").ToString = "" AndAlso dv.Item(index)("Ngay_huong_phu_cap") <> Nothing Then
                dtpNgay_huong_phu_cap.Value = CDate(dv.Item(index)("Ngay_huong_phu_cap"))
                dtpNgay_huong_phu_cap.Checked = True
            Else
                dtpNgay_huong_phu_cap.Checked = False
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the current allowance-history row into the edit controls, using the same row-index
    ''' rule as the allowance grid.
    ''' </summary>
    Private Sub grdViewPhuCapQuaTrinh_CellClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdViewPhuCapQuaTrinh.DataSourceChanged, grdViewPhuCapQuaTrinh.CurrentCellChanged, grdViewPhuCapQuaTrinh.CellClick
        Try
            If grdViewPhuCapQuaTrinh Is Nothing Then Exit Sub
            If grdViewPhuCapQuaTrinh.CurrentRow Is Nothing Then Exit Sub
            Dim dv As DataView = Nothing
            dv = CType(grdViewPhuCapQuaTrinh.DataSource, DataView)
            Dim index As Integer = 0
            index = grdViewPhuCapQuaTrinh.CurrentRow.Index
            If index < 0 Then Exit Sub
            ' Stores the selected entry's ID in mID_phu_cap_qua_trinh for later operations on that
            ' entry.
            mID_phu_cap_qua_trinh = dv.Item(index)("ID_phu_cap_qua_trinh")
            If dv.Item(index)("Tu_ngay_phu_cap_qua_trinh").ToString <> "" AndAlso dv.Item(index)("Tu_ngay_phu_cap_qua_trinh") <> Nothing Then
                dtpTu_ngay_phu_cap_qua_trinh.Value = dv.Item(index)("Tu_ngay_phu_cap_qua_trinh")
                dtpTu_ngay_phu_cap_qua_trinh.Checked = True
            Else
                dtpTu_ngay_phu_cap_qua_trinh.Checked = False
            End If
            If dv.Item(index)("Den_ngay_phu_cap_qua_trinh").ToString <> "" AndAlso dv.Item(index)("Den_ngay_phu_cap_qua_trinh") <> Nothing Then
                dtpDen_ngay_phu_cap_qua_trinh.Value = dv.Item(index)("Den_ngay_phu_cap_qua_trinh")
                dtpDen_ngay_phu_cap_qua_trinh.Checked = True
            Else
                dtpDen_ngay_phu_cap_qua_trinh.Checked = False
            End If

            cmbLoai_phu_cap_qua_trinh.SelectedValue = dv.Item(index)("ID_Loai_phu_cap")
            ' Unlike the allowance grid, an empty coefficient or percentage is shown as 0 rather
            ' than leaving the old text.
            txtHe_so_phu_cap_qua_trinh.Text = IIf(dv.Item(index)("He_so_phu_cap_qua_trinh").ToString = "", 0, dv.Item(index)("He_so_phu_cap_qua_trinh").ToString)
            txtPhan_tram_phu_cap_qua_trinh.Text = IIf(dv.Item(index)("Phan_tram_huong_phu_cap_qua_trinh").ToString = "", 0, dv.Item(index)("Phan_tram_huong_phu_cap_qua_trinh").ToString)
            txtGhi_chu_phu_cap_qua_trinh.Text = dv.Item(index)("Ghi_chu_phu_cap_qua_trinh").ToString
            ' The amount is shown as its raw value, without the "###,###" formatting used
            ' elsewhere.
            txtThanh_tien_phu_cap_qua_trinh.Text = IIf(dv.Item(index)("Thanh_tien_phu_cap_qua_trinh").ToString = "", 0, dv.Item(index)("Thanh_tien_phu_cap_qua_trinh"))
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

End Class

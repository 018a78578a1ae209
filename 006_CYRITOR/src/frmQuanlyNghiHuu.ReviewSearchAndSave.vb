' Builds and maintains a retirement review from two tabs. On the review tab, cmdSearch_Click loads
' staff and their insurance totals for the units in DonViToChuc.ID_phong_ban_list. It derives age
' and retirement dates, drops anyone not yet due or short of contribution months, and binds
' DataViews to the pending and reviewed grids. The other tab lists finished retirements filtered
' by year, round and month. Later filter handlers only rewrite RowFilter on the views already
' bound, so they change nothing until a search has run. btnAdd_Click and btnDelete_Click write
' ticked rows through the business layer, and adding reruns the search so both grids reflect the
' saved state.
Imports Janus.Windows.GridEX
Imports GarviLin.BLL.Business
Imports GarviLin.Entity
Partial Public Class frmQuanlyNghiHuu
    Inherits System.Windows.Forms.Form

#Region "--Private Methods--"
    ''' <summary>
    ''' Reapplies the name, working-status and contract-type filters to the pending grid, and those
    ''' plus review year, month and round to the reviewed grid. Each call rebuilds the whole filter
    ''' string, so it replaces any earlier RowFilter instead of adding to it.
    ''' </summary>
    Private Sub Seach()
        Try
            ' DataSource is Nothing before any search, which skips this block. Anything other than
            ' a DataView makes the cast throw, and the catch below shows the message.
            Dim dv As DataView = CType(grdViewDanhSachDuKienXet.DataSource, DataView)

            If Not dv Is Nothing Then
                ' Starting from "1=1" lets every condition be appended with " And ". For example,
                ' name An and status 3 give "1=1 And Ho_ten like '%An%' And
                ' ID_trang_thai_lam_viec=3".
                Dim StrFilter As String = "1=1"
                If txtHo_ten.Text <> "" Then
                    StrFilter = StrFilter & " And Ho_ten like '%" & txtHo_ten.Text & "%'"
                End If

                ' AndAlso skips the comparison when nothing is selected. A value of 0 or less,
                ' including the -1 set by the Delete-key handlers, adds no condition.
                If cmbTrang_thai_lam_viec.SelectedValue IsNot Nothing AndAlso cmbTrang_thai_lam_viec.SelectedValue > 0 Then
                    StrFilter += " And ID_trang_thai_lam_viec=" & cmbTrang_thai_lam_viec.SelectedValue
                End If

                If cmbLoai_hop_dong.SelectedValue IsNot Nothing AndAlso cmbLoai_hop_dong.SelectedValue > 0 Then
                    StrFilter += " And ID_loai_hop_dong=" & cmbLoai_hop_dong.SelectedValue
                End If

                dv.RowFilter = StrFilter

                ' The statistics run after RowFilter is set, so the counts match only the rows now
                ' visible.
                ThongKeNamNu2.ThongKe(dv)
                grdViewDanhSachDuKienXet.DataSource = dv
            End If

            Dim dv2 As DataView = CType(grdDanhSachDaXet.DataSource, DataView)

            If Not dv2 Is Nothing Then
                ' The table's row count ignores the current RowFilter, so the block runs whenever
                ' reviewed rows are loaded.
                If dv2.Table.Rows.Count > 0 Then
                    Dim StrFilter As String = "1=1"
                    If txtHo_ten.Text <> "" Then
                        StrFilter = StrFilter & " And Ho_ten like '%" & txtHo_ten.Text & "%'"
                    End If

                    If cmbTrang_thai_lam_viec.SelectedValue IsNot Nothing AndAlso cmbTrang_thai_lam_viec.SelectedValue > 0 Then
                        StrFilter += " And ID_trang_thai_lam_viec=" & cmbTrang_thai_lam_viec.SelectedValue
                    End If

                    If cmbLoai_hop_dong.SelectedValue IsNot Nothing AndAlso cmbLoai_hop_dong.SelectedValue > 0 Then
                        StrFilter += " And ID_loai_hop_dong=" & cmbLoai_hop_dong.SelectedValue
                    End If

                    ' Combo text goes into the filter unquoted. Non-numeric text makes the
                    ' RowFilter assignment throw, and the catch reports it.
                    If Not cmbNam_xet.Text = "" Then
                        StrFilter = StrFilter & " And Nam_xet_nghi_huu=" & cmbNam_xet.Text
                    End If

                    If Not cmbThang_xet.Text = "" Then
                        StrFilter = StrFilter & " And Thang_xet_nghi_huu=" & cmbThang_xet.Text
                    End If

                    If Not cmbDot_xet.Text = "" Then
                        StrFilter = StrFilter & " And Dot_xet_nghi_huu=" & cmbDot_xet.Text
                    End If

                    dv2.RowFilter = StrFilter
                    grdDanhSachDaXet.DataSource = dv2
                End If
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Requires a review year, month and round before saving. Every empty combo gets an error icon,
    ''' and the first empty one in year, month, round order receives focus. A False result stops
    ''' btnAdd_Click before anything is written.
    ''' </summary>
    Private Function CheckInputData() As Boolean
        Dim ctrFocus As Control = Nothing

        If ErrorProvider1 IsNot Nothing Then ErrorProvider1.Dispose()

        If cmbNam_xet.Text = "" Then
            SetErrPro(cmbNam_xet, ErrorProvider1, "Bạn phải chọn năm xét!", ErrorIconAlignment.MiddleLeft)
            ' ctrFocus is set only while still Nothing, so a later empty field never takes focus
            ' from an earlier one.
            If ctrFocus Is Nothing Then ctrFocus = cmbNam_xet
        End If

        If cmbThang_xet.Text = "" Then
            SetErrPro(cmbThang_xet, ErrorProvider1, "Bạn phải chọn tháng xét!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbThang_xet
        End If

        If cmbDot_xet.Text = "" Then
            SetErrPro(cmbDot_xet, ErrorProvider1, "Bạn phải chọn đợt xét!", ErrorIconAlignment.MiddleLeft)
            If ctrFocus Is Nothing Then ctrFocus = cmbDot_xet
        End If

        If (ctrFocus IsNot Nothing) Then
            Beep()
            Thongbao("Hãy nhập lại các thông tin trong hộp có dấu đỏ bên cạnh", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter)
            ctrFocus.Focus()

            Return False
        End If

        Return True
    End Function
#End Region

    ''' <summary>
    ''' Prepares the three grids and fills the status, contract and both year combos. It also loads
    ''' the organisation units whose ID_phong_ban_list every search uses. The grids stay empty until
    ''' cmdSearch_Click runs.
    ''' </summary>
    Private Sub frmQuanlyNghiHuu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetUpDataGridView(grdViewDanhSachDuKienXet)
        SetUpDataGridView(grdDanhSachDaXet)
        SetUpDataGridView(grdDanhSachNghiHuu)

        Danh_muc_them_dong_chon_tat_ca(cmbTrang_thai_lam_viec, "hrTrangThaiLamViec", "ID_trang_thai_lam_viec", "Trang_thai_lam_viec")
        Danh_muc_them_dong_chon_tat_ca(cmbLoai_hop_dong, "hrLoaiHopDong", "ID_loai_hop_dong", "Loai_hop_dong")
        Add_Nam(cmbNam_xet)
        Add_Nam(cmbNam_nghi_huu)

        DonViToChuc.Load_DonViPhongBan()

        SetQuyenTruyCap(Nothing, cmdAddQDNghiHuu, Nothing, Nothing)

    End Sub


    ''' <summary>
    ''' Paints a gradient at a 90-degree angle, from gBgColor1 to gBgColor2, over the form's full
    ''' size. The brush is created and disposed on every paint.
    ''' </summary>
    Private Sub frmQuanlyNghiHuu_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim b As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height) _
                                , gBgColor1, gBgColor2, 90.0F)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub

    ''' <summary>
    ''' Chooses its work by the selected tab's Name. Only "TabXetVeHuu" computes eligibility, and
    ''' every other tab loads finished retirements.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            If TabControl1.SelectedTab.Name = "TabXetVeHuu" Then
                ' The warning date is required because both the computed age and the keep-or-drop
                ' cutoff are measured against it.
                If dtpDen_ngay_canh_bao.Checked = False Then
                    Thongbao("Bạn phải chọn Đến ngày cảnh báo!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If

                Dim ObjCommon As New GarviLin.BLL.Business.XetNghiHuu_BLL
                Dim dtCanBo As New DataTable
                Dim dtThoiGianDongBaoHiem As New DataTable
                Dim strPhongBanList As String = DonViToChuc.ID_phong_ban_list
                ' Both lists are loaded for the same units. Insurance totals are later matched to
                ' each staff row by ID_can_bo through dvThoiGianDongBaoHiem.
                dtCanBo = ObjCommon.LietKe_DanhSachCanBo_XetNghiHuu_Load_List(strPhongBanList)
                dtThoiGianDongBaoHiem = ObjCommon.TongHopThoiGianDongBaoHiem_Load_List(strPhongBanList)
                Dim dvThoiGianDongBaoHiem As DataView = dtThoiGianDongBaoHiem.DefaultView

                ' Derived columns are added only when missing, so a table that already carries
                ' them does not throw a duplicate-column error.
                If Not dtCanBo.Columns.Contains("Tuoi_xet_nghi_huu") Then dtCanBo.Columns.Add("Tuoi_xet_nghi_huu", GetType(Integer))
                If Not dtCanBo.Columns.Contains("So_nam_dong_BHXH") Then dtCanBo.Columns.Add("So_nam_dong_BHXH", GetType(String))
                If Not dtCanBo.Columns.Contains("Tong_so_thang_dong_BHXH") Then dtCanBo.Columns.Add("Tong_so_thang_dong_BHXH", GetType(Integer))
                If Not dtCanBo.Columns.Contains("Ngay_den_tuoi_nghi_huu") Then dtCanBo.Columns.Add("Ngay_den_tuoi_nghi_huu", GetType(Date))
                If Not dtCanBo.Columns.Contains("Ngay_nghi_huu_du_kien") Then dtCanBo.Columns.Add("Ngay_nghi_huu_du_kien", GetType(Date))

                ' Empty or non-numeric age boxes make CType throw. The catch shows the message and
                ' no grid is rebound.
                Dim iTuoiNghiHuu_Nam As Integer = CType(txtTuoi_nam.Text, Integer)
                Dim iTuoiNghiHuu_Nu As Integer = CType(txtTuoiNu.Text, Integer)

                Dim iThangDongBHXH As Integer = 0
                Dim iThangDongBHXH_Nam As Integer = 0
                Dim iThangDongBHXH_Thang As Integer = 0
                Dim strSoNamDongBHXH As String = ""
                Dim iTuoi As Integer
                Dim dNgayCanDen_NghiHuu As Date
                Dim dNgaySinh As Date

                ' The first pass fills the derived columns. Rows whose Ngay_sinh is not a date
                ' keep null age and retirement dates, and the second pass never deletes them.
                For i As Integer = 0 To dtCanBo.Rows.Count - 1
                    'Tính toán lại Tuổi, Số tháng đóng BHXH phát sinh hiện tại, Ngày nghỉ dự kiến (sang tháng sau)
                    If dtCanBo.Rows(i).Item("Ngay_sinh") IsNot Nothing AndAlso IsDate(dtCanBo.Rows(i).Item("Ngay_sinh").ToString) Then
                        ' Age is only the difference of calendar years, with month and day
                        ' ignored. Someone born 15 Nov 1964 counts as 60 for any warning date in
                        ' 2024, even before the birthday.
                        dNgaySinh = CDate(dtCanBo.Rows(i).Item("Ngay_sinh"))

                        'Tính lại tuổi
                        iTuoi = dtpDen_ngay_canh_bao.Value.Year - dNgaySinh.Year

                        ' Gender 0 uses the male retirement age from txtTuoi_nam, and any other
                        ' value uses txtTuoiNu.
                        If dtCanBo.Rows(i).Item("ID_gioi_tinh") = 0 Then      ' Nam
                            dNgayCanDen_NghiHuu = dNgaySinh.AddYears(iTuoiNghiHuu_Nam)
                        Else                                                  ' Nữ
                            dNgayCanDen_NghiHuu = dNgaySinh.AddYears(iTuoiNghiHuu_Nu)
                        End If

                        dtCanBo.Rows(i).Item("Tuoi_xet_nghi_huu") = iTuoi
                        dtCanBo.Rows(i).Item("Ngay_den_tuoi_nghi_huu") = dNgayCanDen_NghiHuu

                        ' The expected retirement date is the first day of the month after the age
                        ' is reached. Reaching it on 10 Dec 2024 gives 01/01/2025, and 10 May 2024
                        ' gives 01/06/2024.
                        If dNgayCanDen_NghiHuu.Month = 12 Then
                            dtCanBo.Rows(i).Item("Ngay_nghi_huu_du_kien") = CDate("01/01/" & dNgayCanDen_NghiHuu.Year + 1).Date
                        Else
                            dtCanBo.Rows(i).Item("Ngay_nghi_huu_du_kien") = CDate("01/" & dNgayCanDen_NghiHuu.Month + 1 & "/" & dNgayCanDen_NghiHuu.Year).Date
                        End If
                    End If

                    'Tính lại tháng đóng BHXH
                    dvThoiGianDongBaoHiem.RowFilter = "ID_can_bo = " & dtCanBo.Rows(i).Item("ID_can_bo")

                    ' RowFilter on the shared view is reset for each staff member, and only its
                    ' first matching row is read. With no match the total becomes 0 and
                    ' So_nam_dong_BHXH stays empty.
                    If dvThoiGianDongBaoHiem.Count > 0 Then
                        ' Empty text counts as 0 months. IIf evaluates both branches before
                        ' choosing one.
                        iThangDongBHXH = IIf(dvThoiGianDongBaoHiem.Item(0).Item("Tong_so_thang_dong_bao_hiem").ToString = "", 0, dvThoiGianDongBaoHiem.Item(0).Item("Tong_so_thang_dong_bao_hiem"))
                        dtCanBo.Rows(i).Item("Tong_so_thang_dong_BHXH") = iThangDongBHXH
                        ' Integer division splits months into years and a remainder. For example,
                        ' 247 gives "20 năm 7 tháng", while 240 gives just "20 năm".
                        iThangDongBHXH_Nam = iThangDongBHXH \ 12
                        iThangDongBHXH_Thang = iThangDongBHXH - iThangDongBHXH_Nam * 12

                        If iThangDongBHXH_Thang = 0 Then
                            strSoNamDongBHXH = iThangDongBHXH_Nam.ToString & " năm"
                        Else
                            strSoNamDongBHXH = iThangDongBHXH_Nam.ToString & " năm " & iThangDongBHXH_Thang & " tháng"
                        End If


                        dtCanBo.Rows(i).Item("So_nam_dong_BHXH") = strSoNamDongBHXH
                    Else
                        dtCanBo.Rows(i).Item("Tong_so_thang_dong_BHXH") = 0
                    End If
                Next
                ' Committing the computed values first leaves rows unchanged, so each Delete below
                ' only marks a row. The later AcceptChanges then removes every marked row at once.
                dtCanBo.AcceptChanges()

                'Loại những trường hợp có ngày tuổi xét nghỉ hưu > ngày đến của kỳ xét hoặc Tổng số tháng đóng BHXH < Tháng đóng BHXH thiếu do BL-LD-XH quy định
                For i As Integer = dtCanBo.Rows.Count - 1 To 0 Step -1
                    ' The loop runs backwards so removing a row never shifts the indexes still to
                    ' be visited. A row is kept when its age date is on or before the warning date
                    ' and its months reach txtNamDongBHXH times 12; for example, 20 years requires
                    ' 240 months.
                    If dtCanBo.Rows(i).Item("Ngay_den_tuoi_nghi_huu") IsNot Nothing AndAlso IsDate(dtCanBo.Rows(i).Item("Ngay_den_tuoi_nghi_huu").ToString) Then
                        If (CDate(dtCanBo.Rows(i).Item("Ngay_den_tuoi_nghi_huu").ToString).Date <= dtpDen_ngay_canh_bao.Value.Date) _
                            And (dtCanBo.Rows(i).Item("Tong_so_thang_dong_BHXH") >= CDbl(txtNamDongBHXH.Text) * 12) Then
                            'Nếu giữ lại bản ghi
                        Else
                            'Nếu không giữ lại bản ghi thì xóa
                            dtCanBo.Rows(i).Delete()
                        End If
                    End If
                Next
                dtCanBo.AcceptChanges()

                ' The name, status and contract conditions from Seach are applied again to the
                ' freshly built view, so a new search keeps the current filters.
                If Not dtCanBo Is Nothing Then
                    Dim StrFilter As String = "1=1"
                    If txtHo_ten.Text <> "" Then
                        StrFilter = StrFilter & " And Ho_ten like '%" & txtHo_ten.Text & "%'"
                    End If

                    If cmbTrang_thai_lam_viec.SelectedValue IsNot Nothing AndAlso cmbTrang_thai_lam_viec.SelectedValue > 0 Then
                        StrFilter += " And ID_trang_thai_lam_viec=" & cmbTrang_thai_lam_viec.SelectedValue
                    End If

                    If cmbLoai_hop_dong.SelectedValue IsNot Nothing AndAlso cmbLoai_hop_dong.SelectedValue > 0 Then
                        StrFilter += " And ID_loai_hop_dong=" & cmbLoai_hop_dong.SelectedValue
                    End If

                    dtCanBo.DefaultView.RowFilter = StrFilter
                    ThongKeNamNu2.ThongKe(dtCanBo.DefaultView)
                    grdViewDanhSachDuKienXet.DataSource = dtCanBo.DefaultView
                End If

                grdViewDanhSachDuKienXet.DataSource = dtCanBo.DefaultView
                ThongKeNamNu2.ThongKe(dtCanBo.DefaultView)

                ' The reviewed list is reloaded on every search and filtered only by year, month
                ' and round. Name, status and contract conditions reach it only when Seach next
                ' runs.
                Dim dv2 As DataView = ObjCommon.Load_XetNghiHuu_DanhSachDaXet_List(DonViToChuc.ID_phong_ban_list).DefaultView

                If Not dv2 Is Nothing Then
                    Dim FilterStr As String = "1 = 1"
                    If cmbNam_xet.Text <> "" Then
                        FilterStr += " And Nam_xet_nghi_huu = " & cmbNam_xet.Text
                    End If

                    If cmbThang_xet.Text <> "" Then
                        FilterStr += " And Thang_xet_nghi_huu = " & cmbThang_xet.Text
                    End If

                    If cmbDot_xet.Text <> "" Then
                        FilterStr += " And Dot_xet_nghi_huu = " & cmbDot_xet.Text
                    End If

                    dv2.RowFilter = FilterStr
                    grdDanhSachDaXet.DataSource = dv2

                Else
                    grdDanhSachDaXet.DataSource = dv2
                End If

            Else
                ' Loads finished retirements for the same units and filters them by year, round
                ' and month. Each box adds its condition only when its text is non-empty.
                Dim objNghiHuu_BLL As New NghiHuu_BLL
                Dim dtNghiHuu As New DataTable
                dtNghiHuu = objNghiHuu_BLL.Load_NghiHuu_List(DonViToChuc.ID_phong_ban_list)

                Dim dvNghiHuu As DataView = dtNghiHuu.DefaultView

                Dim filterStr As String = "1=1"
                If (cmbNam_nghi_huu.Text <> "") Then
                    filterStr &= " And Nam_nghi_huu = " & cmbNam_nghi_huu.Text
                End If
                If (cmbDot_nghi_huu.Text <> "") Then
                    filterStr &= " And Dot_nghi_huu = " & cmbDot_nghi_huu.Text
                End If
                If (cmbThang_nghi_huu.Text <> "") Then
                    filterStr &= " And Thang_nghi_huu = " & cmbThang_nghi_huu.Text
                End If

                If Not dvNghiHuu Is Nothing Then
                    dvNghiHuu.RowFilter = filterStr
                    grdDanhSachNghiHuu.DataSource = dvNghiHuu
                    ThongKeNamNu1.ThongKe(dvNghiHuu)
                End If
            End If

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves the name box and both combos. Each change refilters the views already
    ''' bound without reloading data.
    ''' </summary>
    Private Sub txtHo_ten_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTrang_thai_lam_viec.SelectedIndexChanged, txtHo_ten.TextChanged, cmbLoai_hop_dong.SelectedIndexChanged
        Try
            Seach()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Delete clears the combo and sets SelectedValue to -1, which the filter builders treat as no
    ''' condition. The index change raises SelectedIndexChanged, and that reruns Seach.
    ''' </summary>
    Private Sub cmbTrang_thai_lam_viec_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTrang_thai_lam_viec.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                cmbTrang_thai_lam_viec.SelectedIndex = -1
                cmbTrang_thai_lam_viec.Text = ""
                cmbTrang_thai_lam_viec.SelectedValue = -1
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmbLoai_hop_dong_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbLoai_hop_dong.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                cmbLoai_hop_dong.SelectedIndex = -1
                cmbLoai_hop_dong.Text = ""
                cmbLoai_hop_dong.SelectedValue = -1
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Sets Chon on every row the current filter shows. Hidden rows keep their previous tick, and
    ''' btnAdd_Click reads only visible rows.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Try
            Dim dv As DataView = CType(grdViewDanhSachDuKienXet.DataSource, DataView)

            If dv Is Nothing Then Exit Sub

            For k As Integer = 0 To dv.Count - 1
                dv(k).Item("Chon") = chkAll.Checked
            Next
            grdViewDanhSachDuKienXet.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Saves one review record for each ticked row visible in the pending grid, using the chosen
    ''' year, month and round.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            Label8.Focus()

            Dim dv As DataView = CType(grdViewDanhSachDuKienXet.DataSource, DataView)

            If dv Is Nothing Then Exit Sub

            If CheckInputData() = True Then
                txtHo_ten.Focus()

                ' One entity is reused for all rows, and every field is overwritten before each
                ' save.
                Dim objXetNghiHuu_Entity As New Entity.XetNghiHuu
                Dim objXetNghiHuu_BLL As New XetNghiHuu_BLL

                For i As Integer = 0 To dv.Count - 1
                    If CBool(dv.Item(i).Item("Chon")) Then
                        With objXetNghiHuu_Entity
                            .ID_can_bo = dv.Item(i).Item("ID_can_bo")
                            .Nam_xet_nghi_huu = cmbNam_xet.Text
                            .Thang_xet_nghi_huu = cmbThang_xet.Text
                            .Dot_xet_nghi_huu = cmbDot_xet.Text
                            .Ly_do_xet_nghi_huu = txtLy_do.Text.Trim
                            .Tuoi_xet_nghi_huu = dv.Item(i).Item("Tuoi_xet_nghi_huu")
                            ' A row without a computed retirement date makes CDate throw here.
                            ' Rows saved earlier in the loop stay saved, and the rest are skipped.
                            .Ngay_du_kien_nghi_huu = CDate(dv.Item(i).Item("Ngay_nghi_huu_du_kien")).Date
                            .ID_chuc_vu_truoc_khi_xet_nghi_huu = IIf(dv.Item(i).Item("ID_chuc_vu").ToString = "", 0, dv.Item(i).Item("ID_chuc_vu"))
                            .ID_phong_ban_xet_nghi_huu = IIf(dv.Item(i).Item("ID_don_vi").ToString = "", 0, dv.Item(i).Item("ID_don_vi"))
                            ' The review date comes from dtpNgay_canh_bao, a different picker from
                            ' the warning date used by the search.
                            .Ngay_xet_nghi_huu = dtpNgay_canh_bao.Value.Date
                            .So_nam_dong_BHXH = dv.Item(i).Item("So_nam_dong_BHXH").ToString
                            .CreateUserName = gobjUser.UserID
                            .ModifyUserName = gobjUser.UserID

                            ' Existence is checked by staff, year, month and round. Saving the
                            ' same person for the same period again updates the record instead of
                            ' adding a second one.
                            If objXetNghiHuu_BLL.CheckExist_hrXetNghiHuu(.ID_can_bo, .Nam_xet_nghi_huu, .Thang_xet_nghi_huu, .Dot_xet_nghi_huu) = False Then
                                objXetNghiHuu_BLL.Insert_XetNghiHuu(objXetNghiHuu_Entity)
                            Else
                                objXetNghiHuu_BLL.Update_XetNghiHuu(objXetNghiHuu_Entity)
                            End If
                        End With
                    End If
                Next

                ' Rerunning the search reloads both grids, so newly saved people appear in the
                ' reviewed list under the current period filter.
                cmdSearch_Click(sender, e)
                Thongbao("Bạn đã thêm thành công danh sách xét nghỉ hưu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                chkAll.Checked = False
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Year, month or round changes refilter only the reviewed grid. The pending grid is left as it
    ''' is.
    ''' </summary>
    Private Sub cmbNam_xet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbThang_xet.SelectedIndexChanged, cmbNam_xet.SelectedIndexChanged, cmbDot_xet.SelectedIndexChanged
        Try
            Dim dv As DataView = CType(grdDanhSachDaXet.DataSource, DataView)

            If dv Is Nothing Then Exit Sub

            Dim strFilter As String = "1 = 1"
            If cmbNam_xet.Text <> "" Then
                strFilter += " And Nam_xet_nghi_huu = " & cmbNam_xet.Text
            End If

            If cmbThang_xet.Text <> "" Then
                strFilter += " And Thang_xet_nghi_huu = " & cmbThang_xet.Text
            End If

            If cmbDot_xet.Text <> "" Then
                strFilter += " And Dot_xet_nghi_huu = " & cmbDot_xet.Text
            End If

            dv.RowFilter = strFilter
            grdDanhSachDaXet.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Ticks or unticks only the reviewed rows the current filter shows.
    ''' </summary>
    Private Sub chkAll1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll1.CheckedChanged
        Try
            Dim dv As DataView = CType(grdDanhSachDaXet.DataSource, DataView)

            If dv Is Nothing Then Exit Sub

            For k As Integer = 0 To dv.Count - 1
                dv(k).Item("Chon") = chkAll1.Checked
            Next
            grdDanhSachDaXet.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes each ticked reviewed row from the database and then from the view. If no search has
    ''' bound the grid, dv is Nothing and the loop's exception is shown by the catch.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            Label1.Focus()

            Dim dv As DataView = CType(grdDanhSachDaXet.DataSource, DataView)

            Dim objXetNghiHuu_BLL As New XetNghiHuu_BLL

            ' The loop walks backwards because deleting through the view removes the row from it.
            ' Each row is deleted in its own call, so a failure midway leaves earlier deletions in
            ' place.
            For i As Integer = dv.Count - 1 To 0 Step -1
                If CBool(dv.Item(i).Item("Chon")) Then
                    objXetNghiHuu_BLL.Delete_XetNghiHuu(dv.Item(i).Item("ID_xet_nghi_huu"))
                    dv.Item(i).Delete()
                End If
            Next

            grdDanhSachDaXet.DataSource = dv
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

End Class

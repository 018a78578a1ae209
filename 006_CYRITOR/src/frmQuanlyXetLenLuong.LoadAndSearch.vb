' Handles loading and searching on the salary-raise review form. Load reads the unit setting,
' prepares the grids, combos and year lists, and then sets loader so that cmdSearch may run. On
' the raise tab, cmdSearch takes the pay list for the chosen departments and adds working columns.
' For the TORNEDOR unit it also fills discipline, award and three years of evaluation text. It
' then walks the rows backward, moves each due date, works out the new pay start, the next review
' date and any beyond-frame percentage from the pay scale, and deletes rows outside the warning
' range. The other tab loads already reviewed raises, and the remaining handlers open the decision
' form, the personnel file viewer and reports, or re-run Seach.
Imports GarviLin
Imports GarviLin.Entity.Record
Imports GarviLin.DAL
Imports Janus.Windows.GridEX
Imports C1.C1Excel

Partial Public Class frmQuanlyXetLenLuong
    Inherits System.Windows.Forms.Form

    Private Sub frmQuanlyXetLenLuong_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim tsBo As New GarviLin.BLL.Business.ThamSoHeThong_BLL
        ' The unit name read here is compared with the literals TORNEDOR and TALTENOR throughout
        ' cmdSearch to pick unit-specific rules, so it must be set before any search runs.
        Don_vi_su_dung = tsBo.Doc_tham_so("Don_vi_su_dung")
        SetUpDataGridView(grdQuanlyLuongHienTai)
        SetUpDataGridView(grdQuanlyLuongSapLen)
        SetUpDataGridView(grdLuongDaXet)
        Danh_muc_them_dong_chon_tat_ca(cmbTrang_thai_lam_viec, "hrTrangThaiLamViec", "ID_trang_thai_lam_viec", "Trang_thai_lam_viec")
        Danh_muc_them_dong_chon_tat_ca(cmbLoai_hop_dong, "hrLoaiHopDong", "ID_loai_hop_dong", "Loai_hop_dong")
        Add_Nam(cmbNam)
        Add_Nam(cmbNamXet)
        DonViToChuc.Load_DonViPhongBan()
        ' Only TORNEDOR gets this formatting, matching the award, discipline and evaluation
        ' columns that the search fills only for that unit.
        If Don_vi_su_dung = "TORNEDOR" Then
            FormatGridView(grdQuanlyLuongHienTai)
        End If
        SetQuyenTruyCap(Nothing, cmdAddQDXetLenLuong, Nothing, Nothing)
        SetQuyenTruyCap(Nothing, btnAdd, cmdUpdate_ngay_xet, btnDelete)
        ' cmdSearch returns at once while loader is False, so events raised while the controls
        ' above are being filled cannot start a search on a half-built form.
        loader = True

    End Sub
    Private Sub frmQuanlyXetLenLuong_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The angle of 90 gives a top-to-bottom gradient over the whole client size; the brush is
        ' disposed right after the fill because each repaint creates a new one.
        Dim b As Brush = New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, Me.Width, Me.Height), gBgColor1, gBgColor2, 90S)
        e.Graphics.FillRectangle(b, 0, 0, Me.Width, Me.Height)
        b.Dispose()
    End Sub
    Private Sub frmQuanlyXetLenLuong_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Delete Then
            HandleCombo_Delkey(Me)
        End If
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddQDXetLenLuong.Click
        Try
            ' EndEdit pushes any pending checkbox edit into the bound DataView, and moving focus
            ' to the button ends the cell's edit mode, so the Chon scan below sees the latest
            ' ticks.
            grdQuanlyLuongSapLen.EndEdit()
            cmdAddQDXetLenLuong.Select()
            Dim dtGrid As DataView = grdQuanlyLuongSapLen.DataSource
            If dtGrid Is Nothing Then
                Exit Sub
            End If
            Dim Chon As Boolean = False
            ' The scan stops at the first ticked row; it only checks that at least one row is
            ' chosen before opening the decision form.
            For i As Integer = 0 To dtGrid.Count - 1
                If dtGrid.Item(i).Item("Chon") = True Then
                    Chon = True
                    Exit For
                End If
            Next
            If Chon = False Then
                Thongbao("Bạn chưa chọn bản ghi nào để nhập quyết định!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            Dim frm As New frmQuyetDinhXetLenLuong
            ' The whole view goes to the decision form, ticked and unticked rows alike, so it is
            ' up to that form to act on the Chon flag.
            frm.dvLuongDaXet = dtGrid
            frm.ShowDialog()

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Try
            Dim dmBo As New BLL.Business.DanhMuc_BLL
            ' Guards against runs fired before Load has finished, see loader.
            If loader = False Then
                Exit Sub
            End If
            ' The selected tab's name decides which list is rebuilt; any other tab name does
            ' nothing.
            If TabControl1.SelectedTab.Name = "TabXetLenLuong" Then


                ' The server date is the default reference, and it is replaced by the
                ' warning-start picker only when that picker is checked.
                Dim ngay_tren_form As Date = dmBo.GetDateServer
                If Me.dtpNgay_canh_bao.Checked = True Then
                    ngay_tren_form = Me.dtpNgay_canh_bao.Value
                End If
                Dim thoigian_canh_bao_truoc As Integer = 0
                ' An empty or non-numeric lead time leaves the value at 0.
                If Not txtThoi_gian_canh_bao_truoc.Text = "" Then
                    If IsNumeric(txtThoi_gian_canh_bao_truoc.Text) Then
                        thoigian_canh_bao_truoc = CInt(txtThoi_gian_canh_bao_truoc.Text)
                    End If
                End If

                Dim bo As New BLL.Business.XetLenLuong_BLL
                Dim luongBo As New BLL.Business.Luong_BLL
                Dim ggBo As New BLL.Business.ThoiGianGianDoan_BLL
                Dim klBo As New BLL.Business.KyLuat_BLL
                Dim ktBo As New BLL.Business.KhenThuong_BLL
                Dim dgBo As New BLL.Business.DanhGiaCanBo_BLL

                Dim dt As DataTable = luongBo.Load_Luong_List(Me.DonViToChuc.ID_phong_ban_list)
                Dim dvGiangoai As DataView = ggBo.Load_ThoiGianGianDoan_List(Me.DonViToChuc.ID_phong_ban_list).DefaultView
                ' Each working column is added only if the loaded table lacks it, so a source that
                ' already returns one of these columns does not cause a duplicate-name error.
                If dt.Columns.Contains("Khen_thuong") = False Then
                    dt.Columns.Add("Khen_thuong", GetType(String))
                End If
                If dt.Columns.Contains("Ky_luat") = False Then
                    dt.Columns.Add("Ky_luat", GetType(String))
                End If
                If dt.Columns.Contains("Danh_gia_nam1") = False Then
                    dt.Columns.Add("Danh_gia_nam1", GetType(String))
                End If
                If dt.Columns.Contains("Danh_gia_nam2") = False Then
                    dt.Columns.Add("Danh_gia_nam2", GetType(String))
                End If
                If dt.Columns.Contains("Danh_gia_nam3") = False Then
                    dt.Columns.Add("Danh_gia_nam3", GetType(String))
                End If

                If dt.Columns.Contains("Vuot_khung") = False Then
                    dt.Columns.Add("Vuot_khung", GetType(Integer))
                End If
                If dt.Columns.Contains("Phan_tram_vuot_khung_moi") = False Then
                    dt.Columns.Add("Phan_tram_vuot_khung_moi", GetType(Integer))
                End If



                If dt.Columns.Contains("Ghi_chu_gian_doan") = False Then
                    dt.Columns.Add("Ghi_chu_gian_doan", GetType(String))
                End If
                If dt.Columns.Contains("Ngay_huong_luong_moi") = False Then
                    dt.Columns.Add("Ngay_huong_luong_moi", GetType(Date))
                End If
                If dt.Columns.Contains("Ngay_xet_luong_moi") = False Then
                    dt.Columns.Add("Ngay_xet_luong_moi", GetType(Date))
                End If

                If Don_vi_su_dung = "TORNEDOR" Then
                    Dim dvKyLuat As DataView = klBo.Load_KyLuat_List_All.DefaultView
                    Dim dvKhenThuong As DataView = ktBo.Load_KhenThuong_List_All.DefaultView
                    ' Discipline is scanned back to 1 January six years before the current year,
                    ' and awards back three years; the strings are converted to dates with the
                    ' current culture.
                    Dim ngaybatDauQuetKyLuat As Date = "01/01/" & (Year(Now()) - 6).ToString
                    Dim ngaybatDauQuetKhenThuong As Date = "01/01/" & (Year(Now()) - 3).ToString
                    If dvKyLuat IsNot Nothing Then
                        For i As Integer = 0 To dt.Rows.Count - 1
                            ' The filter is rebuilt for each employee on the same view. Every
                            ' matching decision is appended as its own line in the form
                            ' "SQĐ:number- Lý do:reason".
                            dvKyLuat.RowFilter = "ID_can_bo = " & dt.Rows(i).Item("ID_can_bo").ToString & " And Ngay_QD_ky_luat>='" & ngaybatDauQuetKyLuat.ToString & "'"
                            Dim Noi_dung_ky_luat As String = ""
                            If dvKyLuat.Count > 0 Then
                                For k As Integer = 0 To dvKyLuat.Count - 1
                                    If Noi_dung_ky_luat = "" Then
                                        Noi_dung_ky_luat = "SQĐ:" & dvKyLuat(k).Item("So_QD_ky_luat").ToString & "- Lý do:" & dvKyLuat(k).Item("Ly_do_ky_luat").ToString
                                    Else
                                        Noi_dung_ky_luat &= vbNewLine & "SQĐ:" & dvKyLuat(k).Item("So_QD_ky_luat").ToString & "- Lý do:" & dvKyLuat(k).Item("Ly_do_ky_luat").ToString
                                    End If

                                Next
                            End If
                            ' Ky_luat is written for every row, so employees with no discipline in
                            ' the window get an empty string, not DBNull.
                            dt.Rows(i).Item("Ky_luat") = Noi_dung_ky_luat

                        Next
                    End If
                    If dvKhenThuong IsNot Nothing Then
                        For i As Integer = 0 To dt.Rows.Count - 1
                            dvKhenThuong.RowFilter = "ID_can_bo = " & dt.Rows(i).Item("ID_can_bo").ToString & " And Ngay_QD_khen_thuong>='" & ngaybatDauQuetKhenThuong.ToString & "'"
                            Dim Noi_dung_khen_thuong As String = ""
                            If dvKhenThuong.Count > 0 Then
                                For k As Integer = 0 To dvKhenThuong.Count - 1
                                    If Noi_dung_khen_thuong = "" Then
                                        Noi_dung_khen_thuong = "SQĐ:" & dvKhenThuong(k).Item("So_QD_khen_thuong").ToString & "- Lý do:" & dvKhenThuong(k).Item("Ly_do_khen_thuong").ToString
                                    Else
                                        Noi_dung_khen_thuong &= vbNewLine & "SQĐ:" & dvKhenThuong(k).Item("So_QD_khen_thuong").ToString & "- Lý do:" & dvKhenThuong(k).Item("Ly_do_khen_thuong").ToString
                                    End If
                                Next
                                ' Unlike Ky_luat, Khen_thuong is written only when at least one
                                ' award matches, so employees without awards keep DBNull.
                                dt.Rows(i).Item("Khen_thuong") = Noi_dung_khen_thuong
                            End If
                        Next
                    End If
                    Dim dvDanhGia As DataView = dgBo.Load_DanhGiaCanBo_List(mID_phong_ban_list).DefaultView
                    If dvDanhGia IsNot Nothing Then
                        For i As Integer = 0 To dt.Rows.Count - 1

                            ' Danh_gia_nam1, 2 and 3 take the evaluation of one, two and three
                            ' years before the current year. Only the first matching row is used,
                            ' and a year with no evaluation leaves its column DBNull.
                            dvDanhGia.RowFilter = "ID_can_bo = " & dt.Rows(i).Item("ID_can_bo").ToString & " And Nam_danh_gia ='" & (Year(Now()) - 1).ToString & "'"
                            If dvDanhGia.Count > 0 Then
                                dt.Rows(i).Item("Danh_gia_nam1") = dvDanhGia(0).Item("Ket_qua_danh_gia").ToString
                            End If

                            dvDanhGia.RowFilter = "ID_can_bo = " & dt.Rows(i).Item("ID_can_bo").ToString & " And Nam_danh_gia ='" & (Year(Now()) - 2).ToString & "'"
                            If dvDanhGia.Count > 0 Then
                                dt.Rows(i).Item("Danh_gia_nam2") = dvDanhGia(0).Item("Ket_qua_danh_gia").ToString
                            End If

                            dvDanhGia.RowFilter = "ID_can_bo = " & dt.Rows(i).Item("ID_can_bo").ToString & " And Nam_danh_gia ='" & (Year(Now()) - 3).ToString & "'"
                            If dvDanhGia.Count > 0 Then
                                dt.Rows(i).Item("Danh_gia_nam3") = dvDanhGia(0).Item("Ket_qua_danh_gia").ToString
                            End If

                        Next

                    End If

                End If
                Dim so_thang_bi_phat As Integer = 0
                ' Rows are visited from the last to the first so that a row removed by Delete does
                ' not shift the index of rows not yet visited; AcceptChanges after the loop drops
                ' the rows marked deleted.
                For i As Integer = dt.Rows.Count - 1 To 0 Step -1

                    Dim Ghi_chu_gian_doan As String = ""
                    ' So_thang_khong_nang_luong gives the penalty months; an empty value counts as
                    ' 0, and any positive count starts the interruption note.
                    If dt.Rows(i).Item("So_thang_khong_nang_luong").ToString <> "" Then
                        so_thang_bi_phat = CInt(dt.Rows(i).Item("So_thang_khong_nang_luong").ToString)
                    Else
                        so_thang_bi_phat = 0
                    End If
                    If so_thang_bi_phat > 0 Then
                        Ghi_chu_gian_doan = "Bị kỷ luật: " & so_thang_bi_phat.ToString & " tháng"
                    End If
                    Dim so_tg_gian_doan As Integer = 0
                    If dvGiangoai IsNot Nothing Then
                        dvGiangoai.RowFilter = "ID_can_bo = " & dt.Rows(i).Item("ID_can_bo").ToString
                        If dvGiangoai.Count > 0 Then
                            For j As Integer = 0 To dvGiangoai.Count - 1
                                ' An interruption counts only when it is flagged
                                ' Khong_xet_len_luong (True or "1"), has both dates, and starts
                                ' between the current pay start and the due date.
                                If dvGiangoai.Item(j).Item("Khong_xet_len_luong") = True Or dvGiangoai.Item(j).Item("Khong_xet_len_luong").ToString = "1" Then
                                    If dvGiangoai.Item(j).Item("Tu_ngay") IsNot Nothing And dvGiangoai.Item(j).Item("Den_ngay") IsNot Nothing And Not IsDBNull(dvGiangoai.Item(j).Item("Tu_ngay")) And Not IsDBNull(dvGiangoai.Item(j).Item("Den_ngay")) Then
                                        If CDate(dvGiangoai.Item(j).Item("Tu_ngay")) >= CDate(dt.Rows(i).Item("Ngay_huong_luong")) And _
                                            CDate(dvGiangoai.Item(j).Item("Tu_ngay")) <= CDate(dt.Rows(i).Item("Ngay_xet_luong_lan_sau")) Then
                                            ' DateDiff by month counts month boundaries crossed,
                                            ' not elapsed days. A span from the 28th of one month
                                            ' to the 3rd of the next adds 1, and one inside a
                                            ' single month adds 0.
                                            so_tg_gian_doan += DateDiff(DateInterval.Month, CDate(dvGiangoai.Item(j).Item("Tu_ngay")), CDate(dvGiangoai.Item(j).Item("Den_ngay")))
                                            Ghi_chu_gian_doan &= ", " & dvGiangoai.Item(j).Item("Noi_dung_gian_doan").ToString

                                        End If
                                    End If

                                End If
                            Next

                        End If
                    End If

                    Dim ngay_tinh_ngach_bac_luong As Date = Me.dtpDen_ngay_canh_bao.Value.Date
                    Dim ngay_huong_luong_tiep_theo As Date
                    Dim NgayPhaiXetLan_sau As Date = CDate(dt.Rows(i).Item("Ngay_xet_luong_lan_sau"))
                    If Don_vi_su_dung <> "TALTENOR" Then
                        ' Penalty months and interruption months push the due date back for every
                        ' unit except TALTENOR. Example: due 01/06/2024 with 3 penalty months and 2
                        ' interruption months gives 01/11/2024.
                        NgayPhaiXetLan_sau = NgayPhaiXetLan_sau.AddMonths(so_thang_bi_phat)
                        If so_tg_gian_doan > 0 Then
                            NgayPhaiXetLan_sau = NgayPhaiXetLan_sau.AddMonths(so_tg_gian_doan)
                        End If
                    End If
                    dt.Rows(i).Item("Ghi_chu_gian_doan") = Ghi_chu_gian_doan
                    If Don_vi_su_dung <> "TALTENOR" Then
                        ' The new pay start is rounded up to the first of a month. A due date
                        ' already on day 1 is kept. The 15th of March gives 1 April, and the 15th
                        ' of December gives 1 January of the next year.
                        If NgayPhaiXetLan_sau.Day = 1 Then
                            dt.Rows(i).Item("Ngay_huong_luong_moi") = NgayPhaiXetLan_sau
                        Else
                            If NgayPhaiXetLan_sau.Month = 12 Then
                                dt.Rows(i).Item("Ngay_huong_luong_moi") = CDate("01/01/" & (NgayPhaiXetLan_sau.Year + 1).ToString)
                            Else
                                dt.Rows(i).Item("Ngay_huong_luong_moi") = New Date(NgayPhaiXetLan_sau.Year, NgayPhaiXetLan_sau.Month, 1).AddMonths(1)
                            End If
                        End If
                    Else
                        ' TALTENOR takes the due date itself as the new pay start, with no move to
                        ' a month's first day.
                        dt.Rows(i).Item("Ngay_huong_luong_moi") = NgayPhaiXetLan_sau
                    End If
                    Dim blNgachLuong As New BLL.Business.NgachLuong_BLL
                    Dim tbNgachList As DataTable
                    Dim idem As Integer = 0
                    Dim tbCopy As DataTable
                    tbNgachList = blNgachLuong.Load_NgachLuong_BacLuong_List
                    tbCopy = tbNgachList.Copy
                    ' The first pay-scale row whose ID_ngach_luong matches gives So_nam_nang_bac
                    ' (years per step) and So_bac_luong (number of steps). If no row matches,
                    ' Vuot_khung and the next review date stay empty.
                    tbNgachList.DefaultView.RowFilter = "ID_ngach_luong=" & dt.Rows(i).Item("ID_ngach_luong").ToString
                    If tbNgachList.DefaultView.Count > 0 Then
                        Dim so_nam_nang_bac As Integer = tbNgachList.DefaultView(0).Item("So_nam_nang_bac")
                        ' Below the top step, Vuot_khung is 1 and the next review is the due date
                        ' plus the years per step. For example, step 3 of 9 with 3 years per step,
                        ' due in year Y, is reviewed again in year Y+3. An empty or 0 current
                        ' percentage is stored as DBNull.
                        If CInt(dt.Rows(i).Item("Bac_luong")) < tbNgachList.DefaultView(0).Item("So_bac_luong") Then
                            dt.Rows(i).Item("Vuot_khung") = 1
                            dt.Rows(i).Item("Ngay_xet_luong_moi") = NgayPhaiXetLan_sau.AddYears(so_nam_nang_bac)
                            Dim ngay_Nang_bac_luong As Date = NgayPhaiXetLan_sau.AddYears(so_nam_nang_bac)
                            If dt.Rows(i).Item("Phan_tram_vuot_khung").ToString = "" Or dt.Rows(i).Item("Phan_tram_vuot_khung").ToString = "0" Then
                                dt.Rows(i).Item("Phan_tram_vuot_khung") = DBNull.Value
                            End If
                        Else
                            ' At the top step or above, Vuot_khung is 2 and the beyond-frame
                            ' percentage path applies.
                            dt.Rows(i).Item("Vuot_khung") = 2
                            If dt.Rows(i).Item("Phan_tram_vuot_khung").ToString <> "" And dt.Rows(i).Item("Phan_tram_vuot_khung").ToString <> "0" Then
                                ' An existing beyond-frame percentage goes up by one point, for
                                ' example 7 to 8, with review one year after the due date. This
                                ' happens only if that date is not before the warning end date;
                                ' otherwise both new columns stay empty.
                                If Not (CDate(NgayPhaiXetLan_sau.Date.AddYears(1)) < CDate(Me.dtpDen_ngay_canh_bao.Value.Date)) Then
                                    dt.Rows(i).Item("Phan_tram_vuot_khung_moi") = CInt(dt.Rows(i).Item("Phan_tram_vuot_khung").ToString) + 1
                                    dt.Rows(i).Item("Ngay_xet_luong_moi") = NgayPhaiXetLan_sau.AddYears(1).Date()
                                    ngay_huong_luong_tiep_theo = NgayPhaiXetLan_sau.AddYears(1).Date
                                End If
                            Else
                                ' For TALTENOR a first beyond-frame award is always 5 percent,
                                ' reviewed one year later.
                                If Don_vi_su_dung = "TALTENOR" Then
                                    dt.Rows(i).Item("Phan_tram_vuot_khung_moi") = 5
                                    dt.Rows(i).Item("Ngay_xet_luong_moi") = NgayPhaiXetLan_sau.AddYears(1)
                                Else
                                    ' For other units, a first beyond-frame award is not granted
                                    ' while due date plus years per step is still on or after the
                                    ' warning start; the review is then set to that date with no
                                    ' percentage.
                                    If Not (NgayPhaiXetLan_sau.Date.AddYears(so_nam_nang_bac) < dtpNgay_canh_bao.Value) Then
                                        dt.Rows(i).Item("Phan_tram_vuot_khung_moi") = DBNull.Value
                                        dt.Rows(i).Item("Ngay_xet_luong_moi") = NgayPhaiXetLan_sau.AddYears(so_nam_nang_bac).Date
                                        ngay_huong_luong_tiep_theo = NgayPhaiXetLan_sau.AddYears(so_nam_nang_bac).Date
                                    Else
                                        ' Temp is the warning end year minus the due year minus
                                        ' the years per step. For example, end year Y, due year
                                        ' Y-3 and 3 years per step give 0, so 5 percent is granted
                                        ' with review one year after the due date. A negative Temp
                                        ' leaves both columns unchanged.
                                        Dim Temp As Integer = dtpDen_ngay_canh_bao.Value.Date.Year - NgayPhaiXetLan_sau.Date.Year - so_nam_nang_bac
                                        If Temp >= 0 Then
                                            dt.Rows(i).Item("Phan_tram_vuot_khung_moi") = 5
                                            dt.Rows(i).Item("Ngay_xet_luong_moi") = NgayPhaiXetLan_sau.AddYears(1)
                                            ngay_huong_luong_tiep_theo = NgayPhaiXetLan_sau.AddYears(1)
                                        End If
                                    End If

                                    If dt.Rows(i).Item("Phan_tram_vuot_khung").ToString = "" Or dt.Rows(i).Item("Phan_tram_vuot_khung").ToString = "0" Then
                                        dt.Rows(i).Item("Phan_tram_vuot_khung") = DBNull.Value
                                    End If
                                End If

                            End If
                        End If
                    End If
                    ' Rows whose adjusted due date falls outside the warning start and end pickers
                    ' are removed. When the start picker is checked, rows whose unadjusted
                    ' Ngay_xet_luong_lan_sau is before the start are removed as well, even if the
                    ' penalty months moved them into range.
                    If NgayPhaiXetLan_sau.Date < Me.dtpNgay_canh_bao.Value.Date Or NgayPhaiXetLan_sau.Date > Me.dtpDen_ngay_canh_bao.Value.Date Then
                        dt.Rows(i).Delete()
                    Else
                        If Me.dtpNgay_canh_bao.Checked Then
                            If CDate(dt.Rows(i).Item("Ngay_xet_luong_lan_sau")) < Me.dtpNgay_canh_bao.Value.Date Then
                                dt.Rows(i).Delete()
                            End If
                        End If

                    End If
                Next
                dt.AcceptChanges()
                grdQuanlyLuongHienTai.DataSource = dt.DefaultView
                ' The pending-raise list is kept in mdtXetLenLuong, and a zero
                ' Phan_tram_vuot_khung_moi there is cleared to DBNull before display.
                mdtXetLenLuong = bo.Load_XetLenLuong_List(Me.DonViToChuc.ID_phong_ban_list)
                For i As Integer = 0 To mdtXetLenLuong.Rows.Count - 1
                    If mdtXetLenLuong.Rows(i).Item("Phan_tram_vuot_khung_moi").ToString <> "" And mdtXetLenLuong.Rows(i).Item("Phan_tram_vuot_khung_moi").ToString = "0" Then
                        mdtXetLenLuong.Rows(i).Item("Phan_tram_vuot_khung_moi") = DBNull.Value
                    End If
                Next

                ' The grid is bound to a copy, so edits and ticks in the grid do not change
                ' mdtXetLenLuong; Seach is called only after both grids have their new sources.
                grdQuanlyLuongSapLen.DataSource = mdtXetLenLuong.Copy.DefaultView
                Seach()
            ElseIf TabControl1.SelectedTab.Name = "TabDaXetLenLuong" Then
                Dim bo As New BLL.Business.LuongDaXet_BLL
                mdtLuongDaXet = bo.Load_LuongDaXet_List(Me.DonViToChuc.ID_phong_ban_list)
                ' The reviewed list is kept in mdtLuongDaXet, while the grid again works on a copy
                ' of it before SeachDaXet runs.
                grdLuongDaXet.DataSource = mdtLuongDaXet.Copy.DefaultView
                SeachDaXet()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdViewHoSo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdViewHoSo.Click
        Try
            cmdViewHoSo.Select()
            Dim dtGrid As DataView
            Dim frmHoSo As frmHoSoNhanSu
            ' The department list passed to the file viewer is mID_phong_ban_list followed by each
            ' displayed row's ID_phong_ban, comma-joined. Repeated departments are not removed.
            Dim ds_phong_ban As String = Me.mID_phong_ban_list
            If TabControl1.SelectedTab.Name = "TabXetLenLuong" Then
                grdQuanlyLuongSapLen.EndEdit()
                cmdViewHoSo.Select()
                dtGrid = grdQuanlyLuongSapLen.DataSource
                If dtGrid Is Nothing Then
                    Exit Sub
                End If
                For i As Integer = 0 To dtGrid.Count - 1
                    ds_phong_ban += "," & dtGrid.Item(i).Item("ID_phong_ban")
                Next
                ' The raise tab opens the viewer with mID_can_bo and the reviewed tab with
                ' mID_can_bo1, each with its own grid's current view. The dialog is disposed after
                ' it closes, because a form shown with ShowDialog is not disposed by closing it.
                frmHoSo = New frmHoSoNhanSu(dtGrid, mID_can_bo)
                frmHoSo.ID_phong_ban_list = ds_phong_ban
                frmHoSo.StartPosition = FormStartPosition.CenterScreen
                frmHoSo.ShowDialog()
                frmHoSo.Dispose()
            Else
                grdLuongDaXet.EndEdit()
                cmdViewHoSo.Select()
                dtGrid = grdLuongDaXet.DataSource
                If dtGrid Is Nothing Then
                    Exit Sub
                End If
                For i As Integer = 0 To dtGrid.Count - 1
                    ds_phong_ban += "," & dtGrid.Item(i).Item("ID_phong_ban")
                Next
                frmHoSo = New frmHoSoNhanSu(dtGrid, mID_can_bo1)
                frmHoSo.ID_phong_ban_list = ds_phong_ban
                frmHoSo.StartPosition = FormStartPosition.CenterScreen
                frmHoSo.ShowDialog()
                frmHoSo.Dispose()
            End If
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdPrint_DSCB_ChuanbiLenLuong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DSCB_ChuanbiLenLuong.Click
        Try
            Dim frmReportView As New frmReportView
            Dim dt As DataView = grdQuanlyLuongSapLen.DataSource
            ' Both print buttons use the same report key, DanhSachDaXetLenLuong, and differ only
            ' in the source grid and the title.
            frmReportView.ShowDialog("DanhSachDaXetLenLuong", dt, "DANH SÁCH CÁN BỘ CHUẨN BỊ XÉT LÊN LƯƠNG", " ", " ", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdPrint_DSCB_DaLenLuong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_DSCB_DaLenLuong.Click
        Try
            Dim frmReportView As New frmReportView
            Dim dt As DataView = grdLuongDaXet.DataSource
            frmReportView.ShowDialog("DanhSachDaXetLenLuong", dt, "DANH SÁCH CÁN BỘ ĐÃ XÉT LÊN LƯƠNG", " ", " ", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    Private Sub cmdPrint_Quyetdinh_LenLuong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint_Quyetdinh_LenLuong.Click

    End Sub

    Private Sub ToolStripDropDownButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' This single handler is shared by the name box and the three combos, so any change to these
    ''' filters re-runs Seach; errors are shown as a message instead of being raised.
    ''' </summary>
    Private Sub txtHo_ten_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTrang_thai_lam_viec.SelectedIndexChanged, txtHo_ten.TextChanged, cmbLoai_hop_dong.SelectedIndexChanged, cboVuot_khung.SelectedIndexChanged
        Try
            Seach()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
End Class

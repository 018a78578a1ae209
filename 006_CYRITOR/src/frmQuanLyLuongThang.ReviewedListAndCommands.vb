' Loads the saved ("reviewed") monthly salary list for the selected departments, month and year,
' exports either tab's grid to Excel, saves the not-yet-saved list, and prints both lists as
' reports. The month and year combo boxes drive every step: Load_danh_sach_luong_da_xet and
' cmdSave_Click parse them with CInt, and the print titles quote their text. Save and print cast
' each grid's DataSource to a DataView, while export only checks that a source exists. Most
' handlers catch errors and show them through Thongbao instead of letting them propagate.
Partial Public Class frmQuanLyLuongThang
    Inherits System.Windows.Forms.Form

#Region "Tab 2: Load danh sách lương đã xét"
    ''' <summary>
    ''' Fetches the reviewed salary rows for the departments in mID_phong_ban_list and for the month
    ''' and year chosen in cmbThang and cmbNam, then blanks out zero amounts before returning the
    ''' table. There is no error handling here, so combo text that is not a number makes CInt throw
    ''' to the caller.
    ''' </summary>
    Public Function Load_danh_sach_luong_da_xet() As DataTable
        Dim dtLuongDaXet As New DataTable

        Dim objLuongThangBll As New ThienAn.BLL.Business.LuongThang_BLL
        dtLuongDaXet = objLuongThangBll.Load_LuongThang_DaXet_List(mID_phong_ban_list, CInt(cmbThang.Text), CInt(cmbNam.Text))

        'xử lý nhảy data khi bằng không
        Dim k As Integer
        ' Rewrites each listed numeric column in place so that a stored 0 becomes DBNull and the
        ' grid shows an empty cell. For example, a row with Bhxh_thang 0 and Bhyt_thang 150000
        ' ends with Bhxh_thang blank and Bhyt_thang unchanged. Every named column must exist in
        ' the returned table and allow DBNull, or the lookup or assignment throws and the whole
        ' load fails.
        For k = 0 To dtLuongDaXet.Rows.Count - 1
            If dtLuongDaXet.Rows(k).Item("Bac_luong_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Bac_luong_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("he_so_luong_thang") = 0 Then dtLuongDaXet.Rows(k).Item("he_so_luong_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Phan_tram_huong_luong_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Phan_tram_huong_luong_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("He_so_chenh_lech_luong_thang") = 0 Then dtLuongDaXet.Rows(k).Item("He_so_chenh_lech_luong_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Phan_tram_vuot_khung_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Phan_tram_vuot_khung_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("He_so_vuot_khung_thang") = 0 Then dtLuongDaXet.Rows(k).Item("He_so_vuot_khung_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Phu_cap_chuc_vu_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Phu_cap_chuc_vu_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Thanh_tien_phu_cap_chuc_vu_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Thanh_tien_phu_cap_chuc_vu_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Phu_cap_trach_nhiem_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Phu_cap_trach_nhiem_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Thanh_tien_phu_cap_trach_nhiem_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Thanh_tien_phu_cap_trach_nhiem_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Phan_tram_phu_cap_tham_nien_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Phan_tram_phu_cap_tham_nien_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("He_so_tham_nien_nha_giao_thang") = 0 Then dtLuongDaXet.Rows(k).Item("He_so_tham_nien_nha_giao_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Thanh_tien_phu_cap_tham_nien_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Thanh_tien_phu_cap_tham_nien_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Pham_tram_phu_cap_uu_dai_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Pham_tram_phu_cap_uu_dai_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("He_so_phu_cap_uu_dai_thang") = 0 Then dtLuongDaXet.Rows(k).Item("He_so_phu_cap_uu_dai_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Thanh_tien_phu_cap_uu_dai_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Thanh_tien_phu_cap_uu_dai_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Tong_he_so_phu_cap_khac_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Tong_he_so_phu_cap_khac_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Tong_he_so_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Tong_he_so_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Tong_luong_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Tong_luong_thang") = DBNull.Value

            If dtLuongDaXet.Rows(k).Item("Bhxh_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Bhxh_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Bhyt_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Bhyt_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Bhtn_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Bhtn_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Phi_cong_doan_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Phi_cong_doan_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Tong_khoan_khau_tru_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Tong_khoan_khau_tru_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Tong_luong_thuc_linh_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Tong_luong_thuc_linh_thang") = DBNull.Value
            If dtLuongDaXet.Rows(k).Item("Luong_co_so_thang") = 0 Then dtLuongDaXet.Rows(k).Item("Luong_co_so_thang") = DBNull.Value

        Next
        Return dtLuongDaXet

    End Function
#End Region

    ''' <summary>
    ''' Exports whichever tab is showing: a tab whose Tag equals 1 exports grdDanhSachChuaXet, and
    ''' any other tab exports grdDanhSachLuongDaXet.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            If TabControl1.SelectedTab.Tag = 1 Then
                'tab danh sách lương chưa xét
                If grdDanhSachChuaXet.DataSource Is Nothing Then
                    Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                Dim theHPU As New ThienAn.UniLibrary.ExportToExcel
                ' The grid control itself is passed, so the export follows whatever the grid is
                ' bound to rather than a separate copy of the data.
                theHPU.ExportFromDataGridViewToExcel(grdDanhSachChuaXet, Nothing, 1, 1, "Times New Roman", 12)
            Else
                'tab danh sách lương đã xét
                If grdDanhSachLuongDaXet.DataSource Is Nothing Then
                    Thongbao("Không có dữ liệu !", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                    Exit Sub
                End If
                Dim theHPU As New ThienAn.UniLibrary.ExportToExcel
                theHPU.ExportFromDataGridViewToExcel(grdDanhSachLuongDaXet, Nothing, 1, 1, "Times New Roman", 12)
            End If


        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Calls Seach on every change to the name text, so each keystroke runs it again; any exception
    ''' is shown as a message instead of leaving the event.
    ''' </summary>
    Private Sub txtHo_ten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHo_ten.TextChanged
        Try
            Seach()
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
    ''' <summary>
    ''' Returns False when either Tu_ngay or Den_ngay still holds Date.MinValue, the default of an
    ''' unassigned Date, and True otherwise; for example, Tu_ngay set with Den_ngay unset gives
    ''' False.
    ''' </summary>
    Private Function check_data(ByVal objGianDoan As ThienAn.Entity.Entity.ThoiGianGianDoan) As Boolean
        If objGianDoan.Tu_ngay = Date.MinValue Or objGianDoan.Den_ngay = Date.MinValue Then
            Return False
        End If
        Return True
    End Function
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Writes every row of the not-yet-saved grid into monthly salary records for the month and
    ''' year in the combos, inserting or updating one record per staff member.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Both combos need a selected item because their text is parsed with CInt for every
            ' row below.
            If cmbThang.SelectedIndex < 0 Then
                Thongbao("Bạn phải chọn tháng tính lương!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If
            If cmbNam.SelectedIndex < 0 Then
                Thongbao("Bạn phải chọn năm tính lương!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
                Exit Sub
            End If

            ' CType throws if the grid is bound to something other than a DataView, which lands in
            ' the Catch; an unbound grid exits silently with no message.
            Dim dt As DataView = CType(grdDanhSachChuaXet.DataSource, DataView)
            If dt Is Nothing Then Exit Sub
            Dim objLuongThang_BLL As New ThienAn.BLL.Business.LuongThang_BLL

            ' A DataView counts only the rows that pass its current filter, so rows hidden by a
            ' filter are not saved.
            For i As Integer = 0 To dt.Count - 1
                Dim objLuongThang As New ThienAn.Entity.Entity.LuongThang
                ' ID_can_bo and ID_phong_ban are read without a blank check, so a DBNull in either
                ' makes CInt throw; rows already written earlier in this loop stay written,
                ' because nothing here undoes them.
                objLuongThang.ID_can_bo = CInt(dt.Item(i)("ID_can_bo"))
                objLuongThang.ID_phong_ban_luong_thang = CInt(dt.Item(i)("ID_phong_ban"))
                ' Optional columns are tested with ToString <> "" because DBNull.Value.ToString
                ' returns an empty string; a blank cell leaves the entity property at its default
                ' instead of failing the conversion.
                If dt.Item(i)("ID_ngay_cong_thang").ToString <> "" Then objLuongThang.ID_ngay_cong_thang = CType(dt.Item(i)("ID_ngay_cong_thang"), Integer)
                ' The month and year come from the combos for every row, not from the grid, so all
                ' rows are filed under the period currently selected.
                objLuongThang.Thang_tinh_luong = CInt(cmbThang.Text)
                objLuongThang.Nam_tinh_luong = CInt(cmbNam.Text)


                If dt.Item(i)("Hang_vien_chuc").ToString <> "" Then objLuongThang.Hang_vien_chuc_thang = CType(dt.Item(i)("Hang_vien_chuc"), String)
                If dt.Item(i)("Ma_ngach_luong").ToString <> "" Then objLuongThang.Ma_ngach_luong_thang = CType(dt.Item(i)("Ma_ngach_luong"), String)
                If dt.Item(i)("ID_ngach_luong").ToString <> "" Then objLuongThang.ID_ngach_luong_thang = CType(dt.Item(i)("ID_ngach_luong"), Integer)
                If dt.Item(i)("Bac_luong").ToString <> "" Then objLuongThang.Bac_luong_thang = CType(dt.Item(i)("Bac_luong"), Integer)
                If dt.Item(i)("He_so_luong").ToString <> "" Then objLuongThang.He_so_luong_thang = CType(dt.Item(i)("He_so_luong"), Double)

                ' .Date drops any time part, so a value carrying a time of 14:30 is stored as
                ' midnight of that day.
                If dt.Item(i)("Ngay_huong_luong").ToString <> "" Then objLuongThang.Thoi_gian_huong_luong_thang = CType(dt.Item(i)("Ngay_huong_luong"), Date).Date
                If dt.Item(i)("He_so_chenh_lech_luong").ToString <> "" Then objLuongThang.He_so_chenh_lech_luong_thang = CType(dt.Item(i)("He_so_chenh_lech_luong"), Double)
                If dt.Item(i)("Phan_tram_huong_luong").ToString <> "" Then objLuongThang.Phan_tram_huong_luong_thang = CType(dt.Item(i)("Phan_tram_huong_luong"), Integer)
                If dt.Item(i)("Phan_tram_vuot_khung").ToString <> "" Then objLuongThang.Phan_tram_vuot_khung_thang = CType(dt.Item(i)("Phan_tram_vuot_khung"), Integer)

                If dt.Item(i)("He_so_vuot_khung_thang").ToString <> "" Then objLuongThang.He_so_vuot_khung_thang = CType(dt.Item(i)("He_so_vuot_khung_thang"), Double)
                If dt.Item(i)("Phu_cap_chuc_vu_thang").ToString <> "" Then objLuongThang.Phu_cap_chuc_vu_thang = CType(dt.Item(i)("Phu_cap_chuc_vu_thang"), Double)
                ' Converting to Integer rounds rather than truncates, with halves going to the
                ' even neighbour: 1234567.5 becomes 1234568 and 1234566.5 becomes 1234566.
                If dt.Item(i)("Thanh_tien_phu_cap_chuc_vu_thang").ToString <> "" Then objLuongThang.Thanh_tien_phu_cap_chuc_vu_thang = CType(dt.Item(i)("Thanh_tien_phu_cap_chuc_vu_thang"), Integer)

                If dt.Item(i)("Phu_cap_trach_nhiem_thang").ToString <> "" Then objLuongThang.Phu_cap_trach_nhiem_thang = CType(dt.Item(i)("Phu_cap_trach_nhiem_thang"), Double)
                If dt.Item(i)("Thanh_tien_phu_cap_trach_nhiem_thang").ToString <> "" Then objLuongThang.Thanh_tien_phu_cap_trach_nhiem_thang = CType(dt.Item(i)("Thanh_tien_phu_cap_trach_nhiem_thang"), Integer)

                If dt.Item(i)("Phan_tram_phu_cap_tham_nien_thang").ToString <> "" Then objLuongThang.Phan_tram_phu_cap_tham_nien_thang = CType(dt.Item(i)("Phan_tram_phu_cap_tham_nien_thang"), Integer)
                If dt.Item(i)("Thoi_gian_huong_tham_nien_thang").ToString <> "" Then objLuongThang.Thoi_gian_huong_tham_nien_thang = CType(dt.Item(i)("Thoi_gian_huong_tham_nien_thang"), Date).Date

                If dt.Item(i)("He_so_tham_nien_nha_giao_thang").ToString <> "" Then objLuongThang.He_so_tham_nien_nha_giao_thang = CType(dt.Item(i)("He_so_tham_nien_nha_giao_thang"), Double)
                If dt.Item(i)("Thanh_tien_phu_cap_tham_nien_thang").ToString <> "" Then objLuongThang.Thanh_tien_phu_cap_tham_nien_thang = CType(dt.Item(i)("Thanh_tien_phu_cap_tham_nien_thang"), Integer)

                If dt.Item(i)("Pham_tram_phu_cap_uu_dai_thang").ToString <> "" Then objLuongThang.Pham_tram_phu_cap_uu_dai_thang = CType(dt.Item(i)("Pham_tram_phu_cap_uu_dai_thang"), Integer)
                If dt.Item(i)("He_so_phu_cap_uu_dai_thang").ToString <> "" Then objLuongThang.He_so_phu_cap_uu_dai_thang = CType(dt.Item(i)("He_so_phu_cap_uu_dai_thang"), Double)
                If dt.Item(i)("Thanh_tien_phu_cap_uu_dai_thang").ToString <> "" Then objLuongThang.Thanh_tien_phu_cap_uu_dai_thang = CType(dt.Item(i)("Thanh_tien_phu_cap_uu_dai_thang"), Integer)

                If dt.Item(i)("Tong_he_so_phu_cap_khac_thang").ToString <> "" Then objLuongThang.Tong_he_so_phu_cap_khac_thang = CType(dt.Item(i)("Tong_he_so_phu_cap_khac_thang"), Double)
                If dt.Item(i)("Ten_phu_cap_khac_thang").ToString <> "" Then objLuongThang.Ten_phu_cap_khac_thang = CType(dt.Item(i)("Ten_phu_cap_khac_thang"), String)

                If dt.Item(i)("Tong_he_so_thang").ToString <> "" Then objLuongThang.Tong_he_so_thang = CType(dt.Item(i)("Tong_he_so_thang"), Double)
                If dt.Item(i)("Tong_luong_thang").ToString <> "" Then objLuongThang.Tong_luong_thang = CType(dt.Item(i)("Tong_luong_thang"), Integer)

                If dt.Item(i)("Bhxh_thang").ToString <> "" Then objLuongThang.Bhxh_thang = CType(dt.Item(i)("Bhxh_thang"), Integer)
                If dt.Item(i)("Bhyt_thang").ToString <> "" Then objLuongThang.Bhyt_thang = CType(dt.Item(i)("Bhyt_thang"), Integer)
                If dt.Item(i)("Bhtn_thang").ToString <> "" Then objLuongThang.Bhtn_thang = CType(dt.Item(i)("Bhtn_thang"), Integer)
                If dt.Item(i)("Phi_cong_doan_thang").ToString <> "" Then objLuongThang.Phi_cong_doan_thang = CType(dt.Item(i)("Phi_cong_doan_thang"), Integer)

                If dt.Item(i)("Tong_khoan_khau_tru_thang").ToString <> "" Then objLuongThang.Tong_khoan_khau_tru_thang = CType(dt.Item(i)("Tong_khoan_khau_tru_thang"), Integer)
                If dt.Item(i)("Tong_luong_thuc_linh_thang").ToString <> "" Then objLuongThang.Tong_luong_thuc_linh_thang = CType(dt.Item(i)("Tong_luong_thuc_linh_thang"), Integer)
                If dt.Item(i)("Luong_co_so_thang").ToString <> "" Then objLuongThang.Luong_co_so_thang = CType(dt.Item(i)("Luong_co_so_thang"), Integer)
                If dt.Item(i)("Ghi_chu_luong_thang").ToString <> "" Then objLuongThang.Ghi_chu_luong_thang = CType(dt.Item(i)("Ghi_chu_luong_thang"), String)
                ' The record is keyed by staff ID, month and year: if none exists it is inserted,
                ' otherwise it is updated. Saving the same period twice therefore takes the Update
                ' branch for rows the first run inserted.
                If objLuongThang_BLL.CheckExist_hrLuongThang(objLuongThang.ID_can_bo, objLuongThang.Thang_tinh_luong, objLuongThang.Nam_tinh_luong) = False Then
                    objLuongThang_BLL.Insert_LuongThang(objLuongThang)
                Else
                    objLuongThang_BLL.Update_LuongThang(objLuongThang)
                End If
            Next

            ' This message appears only after every row has been written; an exception on any row
            ' skips it and shows the error text instead.
            Thongbao("Thêm mới thành công danh sách tính lương tháng " & cmbThang.Text & " năm " & cmbNam.Text & "!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try

    End Sub

#Region "In danh sách cán bộ"
    ''' <summary>
    ''' Despite its name, this handler is wired to cmdPrintDanhSachLuongMoi and prints the
    ''' not-yet-saved grid through the rpDanhSachLuongThangMoi report.
    ''' </summary>
    Private Sub cmdPrint_DSCB_ChuanbiVehuu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintDanhSachLuongMoi.Click
        Try
            Dim frm As New frmReportView
            ' The view is passed as bound, so the report receives the same rows and filter the
            ' grid shows; a DataSource that is not a DataView makes the cast throw into the Catch.
            Dim dvDanhSachChuaXet As DataView = CType(grdDanhSachChuaXet.DataSource, DataView)

            Dim tieu_de1 As String
            ' The title uses the combos' text as it is, so a blank selection gives a title with an
            ' empty month or year.
            tieu_de1 = "DANH SÁCH LƯƠNG THÁNG " & Me.cmbThang.Text & " - NĂM " & Me.cmbNam.Text

            Dim ten_phong_ban As String
            ten_phong_ban = Me.DonViPhongBan.Ten_phong_ban_list

            frm.ShowDialog("rpDanhSachLuongThangMoi", dvDanhSachChuaXet, tieu_de1, ten_phong_ban, "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

    ''' <summary>
    ''' Prints grdDanhSachLuongDaXet with the rpDanhSachLuongThangDaXet report, using the same title
    ''' and department name as the other print handler.
    ''' </summary>
    Private Sub cmdPrintLuongDaXet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintLuongDaXet.Click
        Try
            Dim frm As New frmReportView
            Dim dvDanhSachDaXet As DataView = CType(grdDanhSachLuongDaXet.DataSource, DataView)

            Dim tieu_de1 As String
            tieu_de1 = "DANH SÁCH LƯƠNG THÁNG " & Me.cmbThang.Text & " - NĂM " & Me.cmbNam.Text

            Dim ten_phong_ban As String
            ten_phong_ban = Me.DonViPhongBan.Ten_phong_ban_list

            frm.ShowDialog("rpDanhSachLuongThangDaXet", dvDanhSachDaXet, tieu_de1, ten_phong_ban, "", "", False)
        Catch ex As Exception
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region


End Class

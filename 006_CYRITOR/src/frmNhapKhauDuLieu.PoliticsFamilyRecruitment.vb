' Imports spreadsheet rows from the form's loaded table dtSrc into three kinds of personnel
' records: political profile, family relations and recruitment. Each import method walks dtSrc,
' skips its first row, and copies only the columns that exist into a new entity. It turns the
' employee code into an ID with getID_can_bo and turns catalogue text into IDs with
' Tim_Id_danh_muc. It then inserts or updates the record through the matching BLL class, depending
' on the Add flag. Rows it cannot write are copied into the shared dtNotImport with a reason in
' Ly_do, bound read-only to grdView, and followed by one Thongbao message.
Imports ThienAn.BLL.Business
Imports ThienAn.BLL.Catalogue
Imports C1.Win.C1FlexGrid

Partial Public Class frmNhapKhauDuLieu
    Inherits System.Windows.Forms.Form

#Region "Hồ sơ chính trị"
    ''' <summary>
    ''' Add set to True inserts new political profiles; False updates the profile of each resolved
    ''' employee. dtSrc must already hold the sheet, with column names matching the property names
    ''' used below.
    ''' </summary>
    Private Sub Import_HoSoChinhTri(ByVal Add As Boolean)
        Try
            ' With no table loaded the method returns at once, leaving dtNotImport and the grid as
            ' they were.
            If dtSrc Is Nothing Then Exit Sub
            ' A single BLL instance is created for the run and used for every row's existence
            ' check, insert or update.
            Dim hsctBLL As New HoSoChinhTri_BLL
            ' Clone copies the columns but no rows, so rejected rows keep the sheet's layout.
            ' Assigning a new table drops any reject list left by an earlier import.
            dtNotImport = dtSrc.Clone()
            ' Ly_do is added after cloning, so it comes after every source column. If the sheet
            ' already has a Ly_do column, the clone keeps it and the reason written below replaces
            ' the value copied from the sheet.
            If dtNotImport.Columns.Contains("Ly_do") = False Then dtNotImport.Columns.Add("Ly_do") ' Thêm nguyên nhân vào nếu k đẩy đc vào hệ thống

            Dim rowIndex As Integer = 0

            ' Declared outside the loop, but it is reassigned for a row only when the Ma_can_bo
            ' column exists.
            Dim id_cb As Integer = 0
            For Each r As DataRow In dtSrc.Rows
                ' The first row of dtSrc is treated as a header and skipped, even though columns
                ' are already read by name. rowIndex counts every row, so only the row at index 0
                ' is dropped. A table with one row or none writes nothing and shows an empty grid.
                If rowIndex >= 1 Then ' Kiểm tra và bỏ dòng tiêu đề
                    ' A new entity for each row keeps values from the previous row from carrying
                    ' over. Any column the sheet lacks leaves its property as the new entity has
                    ' it.
                    Dim DetailEntity As New ThienAn.Entity.Entity.HoSoChinhTri
                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ' A result of zero or less is treated further down as an employee code
                        ' that was not found.
                        id_cb = getID_can_bo(r("Ma_can_bo").ToString)
                        DetailEntity.ID_can_bo = id_cb
                    End If
                    ' Plain text columns are copied as they are through ToString. A DBNull cell
                    ' becomes an empty string, so a blank cell still sets the property to empty
                    ' text.
                    If dtSrc.Columns.Contains("Can_nang") Then DetailEntity.Can_nang = r("Can_nang").ToString
                    If dtSrc.Columns.Contains("Cap_bac") Then DetailEntity.Cap_bac = r("Cap_bac").ToString
                    If dtSrc.Columns.Contains("Chieu_cao") Then DetailEntity.Chieu_cao = r("Chieu_cao").ToString
                    If dtSrc.Columns.Contains("Chuc_vu_quan_doi") Then DetailEntity.Chuc_vu_quan_doi = r("Chuc_vu_quan_doi").ToString
                    If dtSrc.Columns.Contains("Dang_vien") Then
                        ' Only "CÓ", "1" or "TRUE" after trimming and upper-casing set the flag.
                        ' Any other text, including "0" or a blank cell, leaves the property as
                        ' the new entity has it, so the sheet can only switch the flag on.
                        If r("Dang_vien").ToString.Trim.ToUpper = "CÓ" Or _
                        r("Dang_vien").ToString.Trim.ToUpper = "1" Or _
                        r("Dang_vien").ToString.Trim.ToUpper = "TRUE" Then DetailEntity.Dang_vien = True
                    End If
                    If dtSrc.Columns.Contains("Danh_hieu_phong_tang") Then DetailEntity.Danh_hieu_phong_tang = r("Danh_hieu_phong_tang").ToString
                    ' Same yes-only rule as Dang_vien: only "CÓ", "1" or "TRUE" set the flag.
                    If dtSrc.Columns.Contains("Doan_vien") Then
                        If r("Doan_vien").ToString.Trim.ToUpper = "CÓ" Or _
                        r("Doan_vien").ToString.Trim.ToUpper = "1" Or _
                        r("Doan_vien").ToString.Trim.ToUpper = "TRUE" Then DetailEntity.Doan_vien = True
                    End If
                    ' The sheet holds catalogue display text, which is trimmed and looked up in
                    ' the named catalogue table to get the stored ID. The lookup runs even for a
                    ' blank cell.
                    If dtSrc.Columns.Contains("ID_chuc_danh") Then DetailEntity.ID_chuc_danh = Tim_Id_danh_muc("hrChucDanh", r("ID_chuc_danh").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_hoc_ham") Then DetailEntity.ID_hoc_ham = Tim_Id_danh_muc("hrHocHam", r("ID_hoc_ham").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_hoc_vi") Then DetailEntity.ID_hoc_vi = Tim_Id_danh_muc("hrHocVi", r("ID_hoc_vi").ToString.Trim)
                    If dtSrc.Columns.Contains("Kien_thuc_an_ninh_quoc_phong") Then DetailEntity.Kien_thuc_an_ninh_quoc_phong = r("Kien_thuc_an_ninh_quoc_phong").ToString
                    If dtSrc.Columns.Contains("Lich_su_ban_than1") Then DetailEntity.Lich_su_ban_than1 = r("Lich_su_ban_than1").ToString
                    If dtSrc.Columns.Contains("Lich_su_ban_than2") Then DetailEntity.Lich_su_ban_than2 = r("Lich_su_ban_than2").ToString
                    If dtSrc.Columns.Contains("Lich_su_ban_than3") Then DetailEntity.Lich_su_ban_than3 = r("Lich_su_ban_than3").ToString
                    If dtSrc.Columns.Contains("Ly_do_xuat_ngu") Then DetailEntity.Ly_do_xuat_ngu = r("Ly_do_xuat_ngu").ToString
                    ' The year is taken only from a non-empty numeric cell, for example "2010"
                    ' gives 2010. Text such as "n/a" leaves the property unset instead of making
                    ' CInt throw.
                    If dtSrc.Columns.Contains("Nam_phong_tang_hoc_ham") Then If r("Nam_phong_tang_hoc_ham").ToString <> "" And IsNumeric(r("Nam_phong_tang_hoc_ham").ToString) Then DetailEntity.Nam_phong_tang_hoc_ham = CInt(r("Nam_phong_tang_hoc_ham").ToString)
                    ' IsDate is checked before CDate, so an unreadable or blank date leaves the
                    ' field unset. Without it, CDate would throw and the Catch would end the whole
                    ' import at this row.
                    If dtSrc.Columns.Contains("Ngay_nhap_ngu") Then If IsDate(r("Ngay_nhap_ngu")) = True Then If r("Ngay_nhap_ngu").ToString <> "" Then DetailEntity.Ngay_nhap_ngu = CDate(r("Ngay_nhap_ngu"))
                    If dtSrc.Columns.Contains("Ngay_tham_gia_CM") Then If IsDate(r("Ngay_tham_gia_CM")) = True Then If r("Ngay_tham_gia_CM").ToString <> "" Then DetailEntity.Ngay_tham_gia_CM = CDate(r("Ngay_tham_gia_CM"))
                    If dtSrc.Columns.Contains("Ngay_vao_dang") Then If IsDate(r("Ngay_vao_dang")) = True Then If r("Ngay_vao_dang").ToString <> "" Then DetailEntity.Ngay_vao_dang = CDate(r("Ngay_vao_dang"))
                    If dtSrc.Columns.Contains("Ngay_vao_dang_chinh_thuc") Then If IsDate(r("Ngay_vao_dang_chinh_thuc")) = True Then If r("Ngay_vao_dang_chinh_thuc").ToString <> "" Then DetailEntity.Ngay_vao_dang_chinh_thuc = CDate(r("Ngay_vao_dang_chinh_thuc"))
                    If dtSrc.Columns.Contains("Ngay_vao_doan") Then If IsDate(r("Ngay_vao_doan")) = True Then If r("Ngay_vao_doan").ToString <> "" Then DetailEntity.Ngay_vao_doan = CDate(r("Ngay_vao_doan"))
                    If dtSrc.Columns.Contains("Ngay_xuat_ngu") Then If IsDate(r("Ngay_xuat_ngu")) = True Then If r("Ngay_xuat_ngu").ToString <> "" Then DetailEntity.Ngay_xuat_ngu = CDate(r("Ngay_xuat_ngu"))
                    If dtSrc.Columns.Contains("Nhom_mau") Then DetailEntity.Nhom_mau = r("Nhom_mau").ToString
                    If dtSrc.Columns.Contains("Noi_ket_nap_dang") Then DetailEntity.Noi_ket_nap_dang = r("Noi_ket_nap_dang").ToString
                    If dtSrc.Columns.Contains("Noi_vao_doan") Then DetailEntity.Noi_vao_doan = r("Noi_vao_doan").ToString
                    ' Unlike the plain text columns, a blank cell here is not assigned, so the
                    ' property keeps the new entity's value.
                    If dtSrc.Columns.Contains("Phan_tram_thuong_tat") Then If r("Phan_tram_thuong_tat").ToString <> "" Then DetailEntity.Phan_tram_thuong_tat = r("Phan_tram_thuong_tat").ToString
                    If dtSrc.Columns.Contains("So_the_dang_vien") Then DetailEntity.So_the_dang_vien = r("So_the_dang_vien").ToString
                    If dtSrc.Columns.Contains("So_truong_cong_tac") Then DetailEntity.So_truong_cong_tac = r("So_truong_cong_tac").ToString
                    If dtSrc.Columns.Contains("Tham_gia_quan_doi") Then
                        ' Same yes-only flag rule as the other boolean columns.
                        If r("Tham_gia_quan_doi").ToString.Trim.ToUpper = "CÓ" Or _
                       r("Tham_gia_quan_doi").ToString.Trim.ToUpper = "1" Or _
                       r("Tham_gia_quan_doi").ToString.Trim.ToUpper = "TRUE" Then DetailEntity.Tham_gia_quan_doi = True
                    End If
                    If dtSrc.Columns.Contains("Tham_gia_to_chuc_chinh_tri_xa_hoi") Then DetailEntity.Tham_gia_to_chuc_chinh_tri_xa_hoi = r("Tham_gia_to_chuc_chinh_tri_xa_hoi").ToString
                    If dtSrc.Columns.Contains("Thuong_tat") Then
                        ' Same yes-only flag rule: any other text leaves Thuong_tat as the new
                        ' entity has it.
                        If r("Thuong_tat").ToString.Trim.ToUpper = "CÓ" Or _
                       r("Thuong_tat").ToString.Trim.ToUpper = "1" Or _
                       r("Thuong_tat").ToString.Trim.ToUpper = "TRUE" Then DetailEntity.Thuong_tat = True
                    End If
                    If dtSrc.Columns.Contains("Tinh_trang_suc_khoe") Then DetailEntity.Tinh_trang_suc_khoe = r("Tinh_trang_suc_khoe").ToString
                    If dtSrc.Columns.Contains("Trinh_do_giao_duc_pho_thong") Then DetailEntity.Trinh_do_giao_duc_pho_thong = r("Trinh_do_giao_duc_pho_thong").ToString
                    ' Same guarded date parsing as the other date columns.
                    If dtSrc.Columns.Contains("Ngay_bo_nhiem_chuc_danh") Then If IsDate(r("Ngay_bo_nhiem_chuc_danh")) = True Then If r("Ngay_bo_nhiem_chuc_danh").ToString <> "" Then DetailEntity.Ngay_bo_nhiem_chuc_danh = CDate(r("Ngay_bo_nhiem_chuc_danh"))
                    If dtSrc.Columns.Contains("Hang_vien_chuc") Then
                        ' The text is upper-cased and tested against the ranks from IV down to I,
                        ' and the first branch that matches wins. Testing IV first stops "IV" from
                        ' being caught by the later "I" test. For example, "hạng iii" becomes
                        ' "HẠNG III", which contains neither "IV" nor "4" but does contain "III",
                        ' giving Hạng III. Any text containing "4" anywhere lands in Hạng IV, and
                        ' text matching no branch leaves the property unset.
                        If r("Hang_vien_chuc").ToString.ToUpper.Contains("Hạng IV") Or r("Hang_vien_chuc").ToString.ToUpper.Contains("Hạng 4") Or _
                           r("Hang_vien_chuc").ToString.ToUpper.Contains("IV") Or r("Hang_vien_chuc").ToString.ToUpper.Contains("4") Then
                            DetailEntity.Hang_vien_chuc = "Hạng IV và tương đương"
                        ElseIf r("Hang_vien_chuc").ToString.ToUpper.Contains("Hạng III") Or r("Hang_vien_chuc").ToString.ToUpper.Contains("Hạng 3") Or _
                         r("Hang_vien_chuc").ToString.ToUpper.Contains("III") Or r("Hang_vien_chuc").ToString.ToUpper.Contains("3") Then
                            DetailEntity.Hang_vien_chuc = "Hạng III và tương đương"
                        ElseIf r("Hang_vien_chuc").ToString.ToUpper.Contains("Hạng II") Or r("Hang_vien_chuc").ToString.ToUpper.Contains("Hạng 2") Or _
                        r("Hang_vien_chuc").ToString.ToUpper.Contains("II") Or r("Hang_vien_chuc").ToString.ToUpper.Contains("2") Then
                            DetailEntity.Hang_vien_chuc = "Hạng II và tương đương"
                        ElseIf r("Hang_vien_chuc").ToString.ToUpper.Contains("Hạng I") Or r("Hang_vien_chuc").ToString.ToUpper.Contains("Hạng 1") Or _
                            r("Hang_vien_chuc").ToString.ToUpper.Contains("I") Or r("Hang_vien_chuc").ToString.ToUpper.Contains("1") Then
                            DetailEntity.Hang_vien_chuc = "Hạng I và tương đương"
                        End If

                    End If
                    ' The remaining text columns follow the plain copy rule.
                    If dtSrc.Columns.Contains("Linh_vuc_cong_tac") Then DetailEntity.Linh_vuc_cong_tac = r("Linh_vuc_cong_tac").ToString
                    If dtSrc.Columns.Contains("Trinh_do_ly_luan_chinh_tri") Then DetailEntity.Trinh_do_ly_luan_chinh_tri = r("Trinh_do_ly_luan_chinh_tri").ToString
                    If dtSrc.Columns.Contains("Trinh_do_quan_ly_nha_nuoc") Then DetailEntity.Trinh_do_quan_ly_nha_nuoc = r("Trinh_do_quan_ly_nha_nuoc").ToString
                    If dtSrc.Columns.Contains("Trinh_do_ngoai_ngu") Then DetailEntity.Trinh_do_ngoai_ngu = r("Trinh_do_ngoai_ngu").ToString
                    If dtSrc.Columns.Contains("Trinh_do_tin_hoc") Then DetailEntity.Trinh_do_tin_hoc = r("Trinh_do_tin_hoc").ToString
                    If dtSrc.Columns.Contains("Tieng_dan_toc") Then DetailEntity.Tieng_dan_toc = r("Tieng_dan_toc").ToString

                    ' In add mode an existing profile for the employee, or an employee code not
                    ' found, is listed with a reason and is not written. In update mode the only
                    ' check is that the employee code resolved to an ID above zero.
                    If Add Then
                        ' AndAlso skips the existence query when the employee code did not
                        ' resolve. Existence is checked by employee ID alone, so add mode gives
                        ' each employee at most one political profile.
                        If DetailEntity.ID_can_bo > 0 AndAlso hsctBLL.CheckExist_hrHoSoChinhTri(DetailEntity.ID_can_bo) = False Then
                            hsctBLL.Insert_HoSoChinhTri(DetailEntity)
                        Else
                            Dim drNotImport As DataRow = dtNotImport.NewRow
                            drNotImport.ItemArray = r.ItemArray
                            ' The reason depends on why the row failed. With an ID of, say, 57,
                            ' the profile already exists; with an ID of 0 or less, the employee
                            ' code was not found.
                            drNotImport("Ly_do") = If(DetailEntity.ID_can_bo > 0, "Hồ sơ chính trị đã tồn tại", "Không có mã cán bộ")
                            dtNotImport.Rows.Add(drNotImport)
                        End If
                    Else
                        If DetailEntity.ID_can_bo > 0 Then
                            ' The employee ID is passed separately as the key of the profile to
                            ' update.
                            hsctBLL.Update_HoSoChinhTri(DetailEntity, DetailEntity.ID_can_bo)
                        Else
                            Dim drNotImport As DataRow = dtNotImport.NewRow
                            drNotImport.ItemArray = r.ItemArray
                            drNotImport("Ly_do") = "Không có mã cán bộ"
                            dtNotImport.Rows.Add(drNotImport)
                        End If
                    End If
                End If
                ' The counter grows for every row, including the skipped first one, because the
                ' increment sits outside the If.
                rowIndex += 1
            Next
            ' Turning off delete, edit and add on the view keeps the user from changing the reject
            ' list in the grid.
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False
            ' The view is bound rather than the table, so the read-only flags apply to the grid.
            grdView.DataSource = dtNotImport.DefaultView
            ' The success message is the same however many rows were rejected; the grid is where
            ' the failures show.
            If Add Then
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            ' Any exception ends the import at the failing row. Rows written before it stay
            ' written, and the grid is not rebound in this call.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Quan hệ gia đình"
    ''' <summary>
    ''' Imports family members. Unlike the other two imports, one employee can receive many rows, so
    ''' duplicates are judged by the whole entity rather than by the employee ID.
    ''' </summary>
    Private Sub Import_QuanHeGiaDinh(ByVal Add As Boolean)
        Try
            ' With no loaded table the method returns without touching the grid.
            If dtSrc Is Nothing Then Exit Sub
            Dim QheGiaDinhBLL As New QuanHeGiaDinh_BLL
            ' Same reject-table setup as the profile import: the sheet's columns, no rows, and a
            ' Ly_do column added at the end.
            dtNotImport = dtSrc.Clone()
            If dtNotImport.Columns.Contains("Ly_do") = False Then dtNotImport.Columns.Add("Ly_do") ' Thêm nguyên nhân vào nếu k đẩy đc vào hệ thống
            Dim rowIndex As Integer = 0
            Dim id_cb As Integer = 0
            For Each r As DataRow In dtSrc.Rows
                If rowIndex >= 1 Then ' Kiểm tra và bỏ dòng tiêu đề
                    ' A fresh entity for each row, so a missing or skipped column leaves that
                    ' property at the new entity's value.
                    Dim DetailEntity As New ThienAn.Entity.Entity.QuanHeGiaDinh
                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ' A result of zero or less is treated below as an employee code that was
                        ' not found.
                        id_cb = getID_can_bo(r("Ma_can_bo").ToString)
                        DetailEntity.ID_can_bo = id_cb
                    End If
                    If dtSrc.Columns.Contains("Ghi_chu_gia_dinh") Then DetailEntity.Ghi_chu_gia_dinh = r("Ghi_chu_gia_dinh").ToString
                    ' The name is trimmed, while the other text columns here are copied as they
                    ' are.
                    If dtSrc.Columns.Contains("Ho_ten_gia_dinh") Then DetailEntity.Ho_ten_gia_dinh = r("Ho_ten_gia_dinh").ToString.Trim
                    ' Catalogue lookups run only for non-blank cells, unlike the profile import. A
                    ' blank sex or relation cell leaves the ID at the new entity's value.
                    If dtSrc.Columns.Contains("ID_gioi_tinh_gia_dinh") Then If r("ID_gioi_tinh_gia_dinh").ToString.Trim <> "" Then DetailEntity.ID_gioi_tinh_gia_dinh = Tim_Id_danh_muc("hrGioiTinh", r("ID_gioi_tinh_gia_dinh").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_quan_he") Then If r("ID_quan_he").ToString.Trim <> "" Then DetailEntity.ID_quan_he = Tim_Id_danh_muc("hrQuanHe", r("ID_quan_he").ToString.Trim)
                    ' The inner blank test adds nothing to the flag rule: a blank cell fails the
                    ' "CÓ"/"1"/"TRUE" comparison anyway.
                    If dtSrc.Columns.Contains("La_nguoi_phu_thuoc") Then
                        If r("La_nguoi_phu_thuoc").ToString.Trim <> "" Then
                            If r("La_nguoi_phu_thuoc").ToString.Trim.ToUpper = "CÓ" Or _
                           r("La_nguoi_phu_thuoc").ToString.Trim.ToUpper = "1" Or _
                           r("La_nguoi_phu_thuoc").ToString.Trim.ToUpper = "TRUE" Then DetailEntity.La_nguoi_phu_thuoc = True
                        End If
                    End If
                    ' The birth year is kept as text with no numeric check, unlike the year column
                    ' in the profile import.
                    If dtSrc.Columns.Contains("Nam_sinh_gia_dinh") Then DetailEntity.Nam_sinh_gia_dinh = r("Nam_sinh_gia_dinh").ToString
                    If dtSrc.Columns.Contains("Nghe_nghiep_gia_dinh") Then DetailEntity.Nghe_nghiep_gia_dinh = r("Nghe_nghiep_gia_dinh").ToString
                    ' Workplace and current address are copied as plain text; a blank cell gives
                    ' an empty string.
                    If dtSrc.Columns.Contains("Noi_lam_viec_gia_dinh") Then DetailEntity.Noi_lam_viec_gia_dinh = r("Noi_lam_viec_gia_dinh").ToString
                    If dtSrc.Columns.Contains("Noi_o_hien_nay_gia_dinh") Then DetailEntity.Noi_o_hien_nay_gia_dinh = r("Noi_o_hien_nay_gia_dinh").ToString
                    If Add Then
                        ' Existence is checked with the whole entity rather than the employee ID
                        ' alone, so the same employee can receive several family rows. A row
                        ' judged to exist already is skipped without being listed in the grid; one
                        ' whose employee code is not found is listed.
                        If DetailEntity.ID_can_bo <= 0 Then
                            Dim drNotImport As DataRow = dtNotImport.NewRow
                            drNotImport.ItemArray = r.ItemArray
                            drNotImport("Ly_do") = "Không có mã cán bộ"
                            dtNotImport.Rows.Add(drNotImport)
                        ElseIf QheGiaDinhBLL.CheckExist_hrQuanHeGiaDinh_Import_Data(DetailEntity) = False Then
                            QheGiaDinhBLL.Insert_QuanHeGiaDinh(DetailEntity)
                        End If
                    Else
                        If DetailEntity.ID_can_bo > 0 Then
                            ' The update receives the whole entity, and how the target record is
                            ' matched is left to the BLL method.
                            QheGiaDinhBLL.Update_QuanHeGiaDinh_Import_Data(DetailEntity)
                        Else
                            Dim drNotImport As DataRow = dtNotImport.NewRow
                            drNotImport.ItemArray = r.ItemArray
                            drNotImport("Ly_do") = "Không có mã cán bộ"
                            ' Rejected rows keep every source value, and Ly_do holds the reason.
                            dtNotImport.Rows.Add(drNotImport)
                        End If
                    End If

                End If
                rowIndex += 1
            Next
            ' Same read-only view and grid binding as in the profile import.
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False
            grdView.DataSource = dtNotImport.DefaultView
            If Add Then
                ' The message does not count failures; the rejected rows appear in the grid above
                ' it.
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            ' An exception stops at the current row, and earlier inserts or updates are not undone
            ' here.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

#Region "Tuyển dụng"
    ''' <summary>
    ''' Imports recruitment details. Add mode creates a record only for an employee who has none
    ''' yet; update mode sends every row with a resolved employee to the BLL update.
    ''' </summary>
    Private Sub Import_TuyenDung(ByVal Add As Boolean)
        Try
            ' Nothing is done until a sheet has been loaded into dtSrc.
            If dtSrc Is Nothing Then Exit Sub

            Dim tdBLL As New TuyenDung_BLL
            ' The reject table is rebuilt for this run with the sheet's columns plus Ly_do.
            dtNotImport = dtSrc.Clone()
            If dtNotImport.Columns.Contains("Ly_do") = False Then dtNotImport.Columns.Add("Ly_do") ' Thêm nguyên nhân vào nếu k đẩy đc vào hệ thống

            Dim rowIndex As Integer = 0

            Dim id_cb As Integer = 0
            For Each r As DataRow In dtSrc.Rows
                If rowIndex >= 1 Then ' Kiểm tra và bỏ dòng tiêu đề
                    ' New entity for each row, so values never carry over from the previous row.
                    Dim DetailEntity As New ThienAn.Entity.Entity.TuyenDung

                    If dtSrc.Columns.Contains("Ma_can_bo") Then
                        ' A result of zero or less makes the row a reject with the reason "Không
                        ' có mã cán bộ".
                        id_cb = getID_can_bo(r("Ma_can_bo").ToString)
                        DetailEntity.ID_can_bo = id_cb
                    End If
                    If dtSrc.Columns.Contains("Cong_viec_duoc_giao") Then DetailEntity.Cong_viec_duoc_giao = r("Cong_viec_duoc_giao").ToString
                    If dtSrc.Columns.Contains("Don_vi_tuyen_dung") Then DetailEntity.Don_vi_tuyen_dung = r("Don_vi_tuyen_dung").ToString
                    ' These catalogue lookups run even for blank cells, unlike the family import.
                    If dtSrc.Columns.Contains("ID_chuc_vu_tuyen_dung") Then DetailEntity.ID_chuc_vu_tuyen_dung = Tim_Id_danh_muc("hrChucVu", r("ID_chuc_vu_tuyen_dung").ToString.Trim)
                    If dtSrc.Columns.Contains("ID_hinh_thuc_tuyen_dung") Then DetailEntity.ID_hinh_thuc_tuyen_dung = Tim_Id_danh_muc("hrHinhThucTuyenDung", r("ID_hinh_thuc_tuyen_dung").ToString.Trim)
                    ' The department ID is converted to text with CStr before it is stored.
                    If dtSrc.Columns.Contains("ID_phong_ban_tuyen_dung") Then DetailEntity.ID_phong_ban_tuyen_dung = CStr(Tim_Id_danh_muc("hrPhongBan", r("ID_phong_ban_tuyen_dung").ToString.Trim))
                    If dtSrc.Columns.Contains("Linh_vuc_theo_doi") Then DetailEntity.Linh_vuc_theo_doi = r("Linh_vuc_theo_doi").ToString
                    ' Same guarded date parsing: IsDate first, so bad or blank dates leave the
                    ' field unset instead of throwing.
                    If dtSrc.Columns.Contains("Ngay_tuyen_dung") Then If IsDate(r("Ngay_tuyen_dung")) = True Then If r("Ngay_tuyen_dung").ToString <> "" Then DetailEntity.Ngay_tuyen_dung = CDate(r("Ngay_tuyen_dung"))
                    If dtSrc.Columns.Contains("Ngay_bat_dau_lam_viec") Then If IsDate(r("Ngay_bat_dau_lam_viec")) = True Then If r("Ngay_bat_dau_lam_viec").ToString <> "" Then DetailEntity.Ngay_bat_dau_lam_viec = CDate(r("Ngay_bat_dau_lam_viec"))
                    If dtSrc.Columns.Contains("Ngay_vao_nganh") Then If IsDate(r("Ngay_vao_nganh")) = True Then If r("Ngay_vao_nganh").ToString <> "" Then DetailEntity.Ngay_vao_nganh = CDate(r("Ngay_vao_nganh"))
                    If dtSrc.Columns.Contains("Noi_o_hien_nay_gia_dinh") Then If IsDate(r("Noi_o_hien_nay_gia_dinh")) = True Then If r("Noi_o_hien_nay_gia_dinh").ToString <> "" Then DetailEntity.Ngay_vao_nganh = CDate(r("Noi_o_hien_nay_gia_dinh").ToString)
                    If dtSrc.Columns.Contains("Nghe_nghiep_tuyen_dung") Then DetailEntity.Nghe_nghiep_tuyen_dung = r("Nghe_nghiep_tuyen_dung").ToString
                    If Add Then
                        ' An existing recruitment record in add mode is skipped silently. Unlike
                        ' the political profile import, it does not reach the grid with a reason;
                        ' a row whose employee code is not found does.
                        If DetailEntity.ID_can_bo <= 0 Then
                            Dim drNotImport As DataRow = dtNotImport.NewRow
                            drNotImport.ItemArray = r.ItemArray
                            drNotImport("Ly_do") = "Không có mã cán bộ"
                            dtNotImport.Rows.Add(drNotImport)
                        ElseIf tdBLL.CheckExist_hrTuyenDung(DetailEntity.ID_can_bo) = False Then
                            tdBLL.Insert_TuyenDung(DetailEntity)
                        End If
                    Else
                        If DetailEntity.ID_can_bo > 0 Then
                            ' In update mode the whole entity is passed, with its employee ID
                            ' filled in from the code lookup.
                            tdBLL.Update_TuyenDung_Import_Data(DetailEntity)
                        Else
                            Dim drNotImport As DataRow = dtNotImport.NewRow
                            drNotImport.ItemArray = r.ItemArray
                            drNotImport("Ly_do") = "Không có mã cán bộ"
                            dtNotImport.Rows.Add(drNotImport)
                        End If
                    End If
                End If
                ' Counted outside the If so that only the first row is skipped.
                rowIndex += 1
            Next
            dtNotImport.DefaultView.AllowDelete = False
            dtNotImport.DefaultView.AllowEdit = False
            dtNotImport.DefaultView.AllowNew = False
            ' The view, with editing turned off above, is bound so the grid shows only the
            ' unwritten rows.
            grdView.DataSource = dtNotImport.DefaultView
            If Add Then
                ' The same success text is shown even when every row was rejected.
                Thongbao("Bạn đã chuyển dữ liệu thành công. Những cán bộ trên danh sách còn lại là không đẩy được vào hệ thống !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            Else
                Thongbao("Bạn đã cập nhật dữ liệu thành công. Những cán bộ trên danh sách còn lại là không được cập nhật vào hệ thống !", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
            End If

        Catch ex As Exception
            ' On an exception the message is shown, rows already processed stay in the database,
            ' and the grid is not rebound.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter)
        End Try
    End Sub
#End Region

End Class

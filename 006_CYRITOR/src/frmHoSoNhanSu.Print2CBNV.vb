' Builds and shows the form 2C-BNV personal-history report for the staff member in ID_can_bo, as
' part of the frmHoSoNhanSu form. Print_2C_BNV loads a main record table and several detail tables
' through the business-layer classes. It adds any report columns the main query did not return,
' then writes the photo, current pay and active position into that table's first row. Degree and
' refresher courses are merged into one table, and the pay history is folded into a three-row,
' twelve-column grid. Detail tables that come back empty get a blank row, and the assembled tables
' are handed by name to frmReportView.
Imports Janus.Windows.UI.CommandBars
Imports System.Data.OleDb
Imports GarviLin.BLL
Imports GarviLin.BLL.Business
Imports GarviLin.Entity

Partial Public Class frmHoSoNhanSu
    Inherits System.Windows.Forms.Form

#Region "Sơ yếu lý lịch CB-CNVC-LĐ; (In mẫu 2C BNV) "

    ''' <summary>
    ''' All steps run inside one Try block, so a failure anywhere (a missing column, a table left as
    ''' Nothing, an empty main record) stops the method and only shows the exception message. The
    ''' order of steps matters. The main row must exist before values are written into it, and
    ''' detail tables are padded only after their rows have been copied elsewhere.
    ''' </summary>
    Private Sub Print_2C_BNV()
        Try
            Dim hoso_bll_print As New HoSoChinh_BLL
            Dim hosochinhtri_bll As New HoSoChinhTri_BLL
            Dim qhgd_bll As New QuanHeGiaDinh_BLL
            Dim daotaobd_bll As New DaoTaoBoiDuong_BLL
            Dim daotaocm_bll As New DaoTaoChuyenMon_BLL
            Dim khenthuong_bll As New KhenThuong_BLL
            Dim kyluat_bll As New KyLuat_BLL
            Dim qtbt_bll As New LichSuBanThan_BLL
            Dim qtl_bll As New Luong_BLL

            ' Every later write goes to Rows(0) of this table, so the query must return at least
            ' one row for the staff member. With none, the first such write throws, and the catch
            ' block shows the message.
            Dim dt_hoso As DataTable = hoso_bll_print.Load_HoSoChinh_Print_Mau2C(ID_can_bo)

            ' sơ yếu lý lịch
            If dt_hoso.Columns.Contains("Anh") = False Then
                ' Each of these checks adds a column only when the query did not return it, so the
                ' report can bind every field name it expects. An added column stays DBNull unless
                ' a later step fills it.
                dt_hoso.Columns.Add("Anh", GetType(Byte()))
            End If
            If dt_hoso.Columns.Contains("Ten_goi_khac") = False Then
                dt_hoso.Columns.Add("Ten_goi_khac", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Dia_chi_noi_sinh") = False Then
                dt_hoso.Columns.Add("Dia_chi_noi_sinh", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Ten_huyen_noi_sinh") = False Then
                dt_hoso.Columns.Add("Ten_huyen_noi_sinh", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Dia_chi_que_quan") = False Then
                dt_hoso.Columns.Add("Dia_chi_que_quan", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Ten_huyen_que_quan") = False Then
                dt_hoso.Columns.Add("Ten_huyen_que_quan", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Dia_chi_thuong_tru") = False Then
                dt_hoso.Columns.Add("Dia_chi_thuong_tru", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Ten_huyen_thuong_tru") = False Then
                dt_hoso.Columns.Add("Ten_huyen_thuong_tru", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Ten_tinh_thuong_tru") = False Then
                dt_hoso.Columns.Add("Ten_tinh_thuong_tru", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Dia_chi_noi_o") = False Then
                dt_hoso.Columns.Add("Dia_chi_noi_o", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Ten_huyen_noi_o") = False Then
                dt_hoso.Columns.Add("Ten_huyen_noi_o", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Ten_tinh_noi_o") = False Then
                dt_hoso.Columns.Add("Ten_tinh_noi_o", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Nghe_nghiep_tuyen_dung") = False Then
                dt_hoso.Columns.Add("Nghe_nghiep_tuyen_dung", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Ngay_tuyen_dung") = False Then
                ' Some date columns are added as DateTime, while others, such as Ngay_huong_luong
                ' and Ngay_cap_CMND, are added as String. The type only matters when the query
                ' lacks the column, and later assignments must then fit it; Ngay_huong_luong, for
                ' instance, receives text from ToString below.
                dt_hoso.Columns.Add("Ngay_tuyen_dung", GetType(DateTime))
            End If
            If dt_hoso.Columns.Contains("Don_vi_tuyen_dung") = False Then
                dt_hoso.Columns.Add("Don_vi_tuyen_dung", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Ten_chuc_vu") = False Then
                dt_hoso.Columns.Add("Ten_chuc_vu", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Phu_cap_chuc_vu") = False Then
                dt_hoso.Columns.Add("Phu_cap_chuc_vu", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Cong_viec_duoc_giao") = False Then
                dt_hoso.Columns.Add("Cong_viec_duoc_giao", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Ten_ngach_luong") = False Then
                dt_hoso.Columns.Add("Ten_ngach_luong", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Ma_ngach_luong") = False Then
                dt_hoso.Columns.Add("Ma_ngach_luong", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Bac_luong") = False Then
                dt_hoso.Columns.Add("Bac_luong", GetType(String))
            End If
            If dt_hoso.Columns.Contains("He_so_luong") = False Then
                dt_hoso.Columns.Add("He_so_luong", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Ngay_huong_luong") = False Then
                dt_hoso.Columns.Add("Ngay_huong_luong", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Heso_phucap_chucvu") = False Then
                dt_hoso.Columns.Add("Heso_phucap_chucvu", GetType(String))
            End If
            If dt_hoso.Columns.Contains("He_so_phu_cap_khac") = False Then
                dt_hoso.Columns.Add("He_so_phu_cap_khac", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Trinh_do_giao_duc_pho_thong") = False Then
                dt_hoso.Columns.Add("Trinh_do_giao_duc_pho_thong", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Ten_trinh_do_dao_tao") = False Then
                dt_hoso.Columns.Add("Ten_trinh_do_dao_tao", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Trinh_do_ly_luan_chinh_tri") = False Then
                dt_hoso.Columns.Add("Trinh_do_ly_luan_chinh_tri", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Trinh_do_quan_ly_nha_nuoc") = False Then
                dt_hoso.Columns.Add("Trinh_do_quan_ly_nha_nuoc", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Trinh_do_ngoai_ngu") = False Then
                dt_hoso.Columns.Add("Trinh_do_ngoai_ngu", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Trinh_do_tin_hoc") = False Then
                dt_hoso.Columns.Add("Trinh_do_tin_hoc", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Ngay_vao_dang") = False Then
                dt_hoso.Columns.Add("Ngay_vao_dang", GetType(DateTime))
            End If
            If dt_hoso.Columns.Contains("Ngay_vao_dang_chinh_thuc") = False Then
                dt_hoso.Columns.Add("Ngay_vao_dang_chinh_thuc", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Tham_gia_to_chuc_chinh_tri_xa_hoi") = False Then
                dt_hoso.Columns.Add("Tham_gia_to_chuc_chinh_tri_xa_hoi", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Ngay_nhap_ngu") = False Then
                dt_hoso.Columns.Add("Ngay_nhap_ngu", GetType(DateTime))
            End If
            If dt_hoso.Columns.Contains("Ngay_xuat_ngu") = False Then
                dt_hoso.Columns.Add("Ngay_xuat_ngu", GetType(DateTime))
            End If
            If dt_hoso.Columns.Contains("Cap_bac") = False Then
                dt_hoso.Columns.Add("Cap_bac", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Danh_hieu_phong_tang") = False Then
                dt_hoso.Columns.Add("Danh_hieu_phong_tang", GetType(String))
            End If
            If dt_hoso.Columns.Contains("So_truong_cong_tac") = False Then
                dt_hoso.Columns.Add("So_truong_cong_tac", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Tinh_trang_suc_khoe") = False Then
                dt_hoso.Columns.Add("Tinh_trang_suc_khoe", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Chieu_cao") = False Then
                dt_hoso.Columns.Add("Chieu_cao", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Can_nang") = False Then
                dt_hoso.Columns.Add("Can_nang", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Nhom_mau") = False Then
                dt_hoso.Columns.Add("Nhom_mau", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Muc_do_thuong_tat") = False Then
                dt_hoso.Columns.Add("Muc_do_thuong_tat", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Thanh_phan_gia_dinh") = False Then
                dt_hoso.Columns.Add("Thanh_phan_gia_dinh", GetType(String))
            End If
            If dt_hoso.Columns.Contains("So_CMND") = False Then
                dt_hoso.Columns.Add("So_CMND", GetType(String))
            End If
            If dt_hoso.Columns.Contains("Ngay_cap_CMND") = False Then
                dt_hoso.Columns.Add("Ngay_cap_CMND", GetType(String))
            End If

            ' qua trinh hoc tap, lam viec tu 15 tuoi den nay
            Dim dt_qt_lam_viec As DataTable = Nothing
            Dim dt_qt_quan_su As DataTable = Nothing
            Dim dt_qt_cong_tac_nn As DataTable = Nothing
            Dim dt_qt_tham_gia_to_chuc As DataTable = Nothing
            ' The four tables start as Nothing, and the first three are read later through
            ' Rows.Count. This call must therefore assign them; one left as Nothing makes the
            ' padding step throw.
            qtbt_bll.Load_LichSuBanThan_List_2C(ID_can_bo, dt_qt_lam_viec, dt_qt_quan_su, dt_qt_cong_tac_nn, dt_qt_tham_gia_to_chuc)

            ' ---------- load ảnh đại diện ------------
            Dim b() As Byte = Nothing
            ' When Load_Anh returns Nothing, the Anh column keeps whatever the query gave it,
            ' which is DBNull if the column was added above.
            b = (Load_Anh(ID_can_bo))
            If b IsNot Nothing Then
                dt_hoso.Rows(0)("Anh") = b
            End If

            ' ----------------------- load dữ liệu về lương ---------------------------
            Dim dt_luong As DataTable = qtl_bll.Load_Luong(mID_can_bo)
            ' Only the first row of the pay list is used, and only four of its fields; Bac_luong
            ' and the other added pay columns are not set here. Values are stored through ToString
            ' to match the String columns added above, so a DBNull field becomes an empty string.
            If dt_luong.Rows.Count > 0 Then
                dt_hoso.Rows(0)("Ten_ngach_luong") = dt_luong.Rows(0)("Ten_ngach_luong").ToString
                dt_hoso.Rows(0)("Ma_ngach_luong") = dt_luong.Rows(0)("Ma_ngach_luong").ToString
                dt_hoso.Rows(0)("He_so_luong") = dt_luong.Rows(0)("He_so_luong").ToString
                dt_hoso.Rows(0)("Ngay_huong_luong") = dt_luong.Rows(0)("Ngay_huong_luong").ToString
            End If

            ' ############################### quá trình đào tạo ##################################
            Dim dt_daotaochuyennganh As DataTable = daotaocm_bll.Load_DaoTaoChuyenMon_List(ID_can_bo)
            Dim dt_boiduong As DataTable = daotaobd_bll.Load_DaoTaoBoiDuong_List(ID_can_bo)

            ' Columns added without a type are String columns. The merged table holds all degree
            ' rows first, then all refresher rows, each group in the order its list returns it.
            Dim tt_dao_tao_bd As New DataTable
            tt_dao_tao_bd.Columns.Add("Ten_co_so_dao_tao_boi_duong")
            tt_dao_tao_bd.Columns.Add("Chuyen_nganh_dao_tao_boi_duong")
            tt_dao_tao_bd.Columns.Add("Tu_thang_nam_den_thang_nam") 'Từ tháng^/năm^ đến tháng/năm
            tt_dao_tao_bd.Columns.Add("Hinh_thuc_dao_tao_boi_duong")
            tt_dao_tao_bd.Columns.Add("Van_bang_dao_tao_boi_duong")

            For i As Integer = 0 To dt_daotaochuyennganh.Rows.Count - 1
                Dim dr As DataRow = tt_dao_tao_bd.NewRow
                dr("Ten_co_so_dao_tao_boi_duong") = dt_daotaochuyennganh.Rows(i)("Ten_truong_dao_tao")
                dr("Chuyen_nganh_dao_tao_boi_duong") = dt_daotaochuyennganh.Rows(i)("Chuyen_nganh_dao_tao")
                ' The period cell holds the start and the end separated by a line break, so the
                ' report shows them stacked on two lines in one cell.
                dr("Tu_thang_nam_den_thang_nam") = dt_daotaochuyennganh.Rows(i)("Tu_thang_nam_dao_tao") & vbCrLf & dt_daotaochuyennganh.Rows(i)("Den_thang_nam_dao_tao")
                dr("Hinh_thuc_dao_tao_boi_duong") = dt_daotaochuyennganh.Rows(i)("Hinh_thuc_dao_tao")
                dr("Van_bang_dao_tao_boi_duong") = dt_daotaochuyennganh.Rows(i)("Ten_trinh_do_dao_tao")
                tt_dao_tao_bd.Rows.Add(dr)
            Next

            For i As Integer = 0 To dt_boiduong.Rows.Count - 1
                Dim dr As DataRow = tt_dao_tao_bd.NewRow
                dr("Ten_co_so_dao_tao_boi_duong") = dt_boiduong.Rows(i)("Ten_don_vi_boi_duong")
                dr("Chuyen_nganh_dao_tao_boi_duong") = dt_boiduong.Rows(i)("Ten_loai_boi_duong")
                dr("Tu_thang_nam_den_thang_nam") = dt_boiduong.Rows(i)("Tu_thang_nam_boi_duong") & vbCrLf & dt_boiduong.Rows(i)("Den_thang_nam_boi_duong")
                ' Refresher records carry no training form, so this cell is set to an empty string
                ' instead of being left DBNull.
                dr("Hinh_thuc_dao_tao_boi_duong") = ""
                dr("Van_bang_dao_tao_boi_duong") = dt_boiduong.Rows(i)("Ten_loai_van_bang")
                tt_dao_tao_bd.Rows.Add(dr)
            Next

            ' --------------- lấy khen thưởng, kỷ luật cao nhất để hiển thị ở trang 1 --------------
            Dim dt_khenthuong As DataTable = khenthuong_bll.Load_KhenThuong_CaoNhat(ID_can_bo)
            Dim dt_kyluat As DataTable = kyluat_bll.Load_KyLuat_CaoNhat(ID_can_bo)

            '---------------------------- quan he gia dinh ----------------------------
            Dim dt_quanhegiadinh_vc As DataTable = qhgd_bll.Load_QuanHeGiaDinh_VoChongBenVoHoacChong(ID_can_bo)
            Dim dt_quanhegiadinh_tt As DataTable = qhgd_bll.Load_QuanHeGiaDinh_ThanToc(ID_can_bo)

            ' ------------------------- quá trình công tác -------------------------------
            Dim dt_qua_trinh_cong_tac As New DataTable
            Dim ct_bll As New CongTacTrongNuoc_BLL
            ' The work history goes to the report as loaded and is not part of the blank-row
            ' padding below.
            dt_qua_trinh_cong_tac = ct_bll.Load_CongTacTrongNuoc_List(ID_can_bo)

            ' ------------------------- quá trình lương -------------------------------
            Dim qttl_bll As New LuongQuaTrinh_BLL
            Dim dt_luongqt As DataTable = qttl_bll.Load_LuongQuaTrinh(ID_can_bo)

            ' One output row is added for each pay-history row, in the same order. Its row count
            ' therefore equals dt_luongqt.Rows.Count, which the grid loops below compare against.
            Dim dt_luongqt_usprint As New DataTable
            dt_luongqt_usprint.Columns.Add("Tu_ngay_luong_qua_trinh", GetType(String))
            dt_luongqt_usprint.Columns.Add("Ten_ngach_luong_qua_trinh", GetType(String))
            dt_luongqt_usprint.Columns.Add("Bac_luong_qua_trinh", GetType(String))
            dt_luongqt_usprint.Columns.Add("He_so_luong_qua_trinh", GetType(String))
            ' The view sits on a copy, so setting its Sort and RowFilter leaves dt_luongqt and its
            ' own default view untouched. Sorting by end date makes dv(0) the matching row that
            ' ends first.
            Dim dv As DataView = dt_luongqt.Copy.DefaultView
            dv.Sort = "Den_ngay_luong_qua_trinh"
            ' The loop walks dt_luongqt in its loaded order, not the sorted view, so output rows
            ' keep that order whatever the sort.
            For i As Integer = 0 To dt_luongqt.Rows.Count - 1
                ' The filter text is built from the row's raw values with no quotes. The
                ' coefficient is written with the invariant culture, so it reads as a number in
                ' DataView expression syntax (2.67, not the users' "2,67").
                dv.RowFilter = "ID_ngach_luong_qua_trinh = " & dt_luongqt.Rows(i)("ID_ngach_luong_qua_trinh").ToString & " And Bac_luong_qua_trinh = " & dt_luongqt.Rows(i)("Bac_luong_qua_trinh").ToString & " And He_so_luong_qua_trinh =" & Convert.ToString(dt_luongqt.Rows(i)("He_so_luong_qua_trinh"), Globalization.CultureInfo.InvariantCulture)
                ' More than one match means other pay rows share this grade, step and coefficient.
                ' For example, two such rows ending in 2015 and 2018 both take the start date of
                ' the one ending in 2015, and keep their own grade, step and coefficient.
                If dv.Count > 1 Then
                    ' gộp lại thành 1 dòng
                    Dim dr As DataRow = dt_luongqt_usprint.NewRow()
                    dr("Tu_ngay_luong_qua_trinh") = dv(0)("Tu_ngay_luong_qua_trinh")
                    dr("Ten_ngach_luong_qua_trinh") = dt_luongqt.Rows(i)("Ten_ngach_luong_qua_trinh")
                    dr("Bac_luong_qua_trinh") = dt_luongqt.Rows(i)("Bac_luong_qua_trinh")
                    dr("He_so_luong_qua_trinh") = dt_luongqt.Rows(i)("He_so_luong_qua_trinh")
                    dt_luongqt_usprint.Rows.Add(dr)
                Else
                    ' A row with no other matching row keeps its own start date unchanged.
                    Dim dr As DataRow = dt_luongqt_usprint.NewRow()
                    dr("Tu_ngay_luong_qua_trinh") = dt_luongqt.Rows(i)("Tu_ngay_luong_qua_trinh")
                    dr("Ten_ngach_luong_qua_trinh") = dt_luongqt.Rows(i)("Ten_ngach_luong_qua_trinh")
                    dr("Bac_luong_qua_trinh") = dt_luongqt.Rows(i)("Bac_luong_qua_trinh")
                    dr("He_so_luong_qua_trinh") = dt_luongqt.Rows(i)("He_so_luong_qua_trinh")
                    dt_luongqt_usprint.Rows.Add(dr)
                End If

            Next
            ' AcceptChanges marks the added rows as Unchanged; their content and order stay the
            ' same for the index-based reads below.
            dt_luongqt_usprint.AcceptChanges()

            ' tạo table cho phần tổng hợp mức lương hiện hưởng qua các thời kỳ trong Phần 2 của mẫu 2C-BNV
            Dim dt_muc_luong_qua_cac_thoi_ky As New DataTable
            ' cotTieuDe holds each row's caption, and cot0 to cot11 hold one pay period per
            ' column, so at most twelve periods can be printed.
            dt_muc_luong_qua_cac_thoi_ky.Columns.Add("cotTieuDe", GetType(String))
            dt_muc_luong_qua_cac_thoi_ky.Columns.Add("cot0", GetType(String))
            dt_muc_luong_qua_cac_thoi_ky.Columns.Add("cot1", GetType(String))
            dt_muc_luong_qua_cac_thoi_ky.Columns.Add("cot2", GetType(String))
            dt_muc_luong_qua_cac_thoi_ky.Columns.Add("cot3", GetType(String))
            dt_muc_luong_qua_cac_thoi_ky.Columns.Add("cot4", GetType(String))
            dt_muc_luong_qua_cac_thoi_ky.Columns.Add("cot5", GetType(String))
            dt_muc_luong_qua_cac_thoi_ky.Columns.Add("cot6", GetType(String))
            dt_muc_luong_qua_cac_thoi_ky.Columns.Add("cot7", GetType(String))
            dt_muc_luong_qua_cac_thoi_ky.Columns.Add("cot8", GetType(String))
            dt_muc_luong_qua_cac_thoi_ky.Columns.Add("cot9", GetType(String))
            dt_muc_luong_qua_cac_thoi_ky.Columns.Add("cot10", GetType(String))
            dt_muc_luong_qua_cac_thoi_ky.Columns.Add("cot11", GetType(String))

            ' The three caption rows are added in this order because the fill code addresses them
            ' by index: 0 is month/year, 1 is grade/step and 2 is coefficient.
            Dim dr_thang_nam As DataRow = dt_muc_luong_qua_cac_thoi_ky.NewRow
            dr_thang_nam("cotTieuDe") = "Tháng/năm: "
            dt_muc_luong_qua_cac_thoi_ky.Rows.Add(dr_thang_nam)

            Dim dr_ngach_bac As DataRow = dt_muc_luong_qua_cac_thoi_ky.NewRow
            dr_ngach_bac("cotTieuDe") = "Ngạch/bậc: "
            dt_muc_luong_qua_cac_thoi_ky.Rows.Add(dr_ngach_bac)

            Dim dr_he_so_luong As DataRow = dt_muc_luong_qua_cac_thoi_ky.NewRow
            dr_he_so_luong("cotTieuDe") = "Hệ số lương: "
            dt_muc_luong_qua_cac_thoi_ky.Rows.Add(dr_he_so_luong)
            Dim j As Integer = 0
            Dim mycot As Integer = 0
            ' mỗi thông tin lương có 3 cột
            If dt_luongqt_usprint.Rows.Count > 12 Then
                mycot = dt_luongqt_usprint.Rows.Count - 12
                For j = mycot To dt_luongqt_usprint.Rows.Count - 1
                    ' The two tables have the same row count and j stops at Count - 1, so this
                    ' test holds for every j in this branch.
                    If j < dt_luongqt.Rows.Count Then
                        dt_muc_luong_qua_cac_thoi_ky.Rows(0)("cot" & (j - mycot).ToString) = Mid(dt_luongqt_usprint.Rows(j)("Tu_ngay_luong_qua_trinh").ToString, 4, 7)
                        ' The grade cell joins the grade name and the step with a slash, so grade
                        ' "A" at step "3" prints "A/3"; an empty step leaves "A/".
                        dt_muc_luong_qua_cac_thoi_ky.Rows(1)("cot" & (j - mycot).ToString) = dt_luongqt_usprint.Rows(j)("Ten_ngach_luong_qua_trinh").ToString & "/" & dt_luongqt_usprint.Rows(j)("Bac_luong_qua_trinh").ToString
                        dt_muc_luong_qua_cac_thoi_ky.Rows(2)("cot" & (j - mycot).ToString) = dt_luongqt_usprint.Rows(j)("He_so_luong_qua_trinh").ToString
                    Else
                        dt_muc_luong_qua_cac_thoi_ky.Rows(0)("cot" & j.ToString) = ""
                        dt_muc_luong_qua_cac_thoi_ky.Rows(1)("cot" & j.ToString) = ""
                        dt_muc_luong_qua_cac_thoi_ky.Rows(2)("cot" & j.ToString) = ""
                    End If
                Next
            Else
                ' With twelve or fewer periods, the loop always runs j from 0 to 11 and writes
                ' every column. For 5 rows, cot0 to cot4 get values and cot5 to cot11 are set to
                ' empty strings.
                j = 0
                Do
                    If j < dt_luongqt.Rows.Count Then
                        ' Mid(.., 4, 7) keeps characters 4 to 10, so a "dd/MM/yyyy" text such as
                        ' "15/03/2012" becomes "03/2012". An empty or null start date (a period
                        ' imported without one) gives an empty month.
                        dt_muc_luong_qua_cac_thoi_ky.Rows(0)("cot" & j.ToString) = Mid(dt_luongqt_usprint.Rows(j)("Tu_ngay_luong_qua_trinh").ToString, 4, 7)
                        dt_muc_luong_qua_cac_thoi_ky.Rows(1)("cot" & j.ToString) = dt_luongqt_usprint.Rows(j)("Ten_ngach_luong_qua_trinh").ToString & "/" & dt_luongqt_usprint.Rows(j)("Bac_luong_qua_trinh").ToString
                        dt_muc_luong_qua_cac_thoi_ky.Rows(2)("cot" & j.ToString) = dt_luongqt_usprint.Rows(j)("He_so_luong_qua_trinh").ToString
                    Else
                        dt_muc_luong_qua_cac_thoi_ky.Rows(0)("cot" & j.ToString) = ""
                        dt_muc_luong_qua_cac_thoi_ky.Rows(1)("cot" & j.ToString) = ""
                        dt_muc_luong_qua_cac_thoi_ky.Rows(2)("cot" & j.ToString) = ""
                    End If
                    j = j + 1
                Loop Until j > 11
            End If

            ' --------- nếu bảng dữ liệu nào không có rows thì tạo hàng rỗng để báo cáo hiển thị được ---------
            If dt_khenthuong.Rows.Count <= 0 Then
                ' Add_row_trang's result replaces the variable, and the report sources below read
                ' these replaced tables.
                dt_khenthuong = Add_row_trang(dt_khenthuong)
            End If
            If dt_kyluat.Rows.Count <= 0 Then
                dt_kyluat = Add_row_trang(dt_kyluat)
            End If
            If dt_quanhegiadinh_vc.Rows.Count <= 0 Then
                dt_quanhegiadinh_vc = Add_row_trang(dt_quanhegiadinh_vc)
            End If
            If dt_quanhegiadinh_tt.Rows.Count <= 0 Then
                dt_quanhegiadinh_tt = Add_row_trang(dt_quanhegiadinh_tt)
            End If
            If dt_daotaochuyennganh.Rows.Count <= 0 Then
                ' This padding happens after the degree rows were copied into tt_dao_tao_bd, so
                ' its blank row never reaches the merged table.
                dt_daotaochuyennganh = Add_row_trang(dt_daotaochuyennganh)
            End If
            If tt_dao_tao_bd.Rows.Count <= 0 Then
                tt_dao_tao_bd = Add_row_trang(tt_dao_tao_bd)
            End If
            ' lich su ban than 1, 2, 3
            If dt_qt_lam_viec.Rows.Count <= 0 Then
                ' These are the tables filled by Load_LichSuBanThan_List_2C, sent to the report as
                ' LichSuBanThan1, 2 and 3.
                dt_qt_lam_viec = Add_row_trang(dt_qt_lam_viec)
            End If
            If dt_qt_quan_su.Rows.Count <= 0 Then
                dt_qt_quan_su = Add_row_trang(dt_qt_quan_su)
            End If
            If dt_qt_cong_tac_nn.Rows.Count <= 0 Then
                dt_qt_cong_tac_nn = Add_row_trang(dt_qt_cong_tac_nn)
            End If

            '-----------------------------------------------SO YEU LY LICH------------------------------------
            ' ------------------------------- thông tin về chức vụ ----------------------
            '-------------------------------------------------------------------------------------------------
            Dim bnc_bll As New BoNhiemChucVu_BLL
            Dim dt_bnc As DataTable = bnc_bll.Load_BoNhiemChucVu_List(ID_can_bo)
            ' Both fields are cleared first, so when no active appointment exists the report
            ' prints blanks instead of whatever the main query returned.
            dt_hoso.Rows(0)("Ten_chuc_vu") = ""
            dt_hoso.Rows(0)("Phu_cap_chuc_vu") = ""
            If dt_bnc.Rows.Count > 0 Then
                Dim dv_bnc As DataView = dt_bnc.DefaultView
                ' The filter is set on the table's own DefaultView and keeps only rows with
                ' Trang_thai_hieu_luc = 1. When several match, the first in view order supplies
                ' the position name and its allowance coefficient.
                dv_bnc.RowFilter = "Trang_thai_hieu_luc = 1"
                If dv_bnc.Count > 0 Then
                    dt_hoso.Rows(0)("Ten_chuc_vu") = dv_bnc(0)("Ten_chuc_vu").ToString
                    dt_hoso.Rows(0)("Phu_cap_chuc_vu") = dv_bnc(0)("He_so_phu_cap_chuc_vu").ToString
                End If
            End If

            Dim f As New frmReportView
            ' Sources are passed as name/table pairs for the SoYeuLyLichMau2C report. The pay grid
            ' goes in under "QuaTrinhLuong" in place of the merged pay list.
            f.ShowDialog_ReportSub("SoYeuLyLichMau2C", dt_hoso, "QuaTrinhDaoTaoBoiDuong", tt_dao_tao_bd, _
                                   "KhenThuong", dt_khenthuong, "KyLuat", dt_kyluat, "QuanHeGiaDinh", dt_quanhegiadinh_vc, _
                                   "QuanHeGiaDinhThanToc", dt_quanhegiadinh_tt, _
                                   "LichSuBanThan1", dt_qt_lam_viec, "LichSuBanThan2", dt_qt_quan_su, "LichSuBanThan3", dt_qt_cong_tac_nn, "QuaTrinhCongTac", dt_qua_trinh_cong_tac, _
                                   "QuaTrinhLuong", dt_muc_luong_qua_cac_thoi_ky, _
                                   "", "", "", "", False)

        Catch ex As Exception
            ' Any exception from the steps above ends the method here, and its message is shown in
            ' an information box centred on screen.
            Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter)
        End Try
    End Sub

#End Region

End Class
